Partial Public Class FrmAddManagePhysicalStandard
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddManagePhysicalStandard))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.trvItems = New System.Windows.Forms.TreeView
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me._TabControl = New System.Windows.Forms.TabControl
        Me.TabMain = New System.Windows.Forms.TabPage
        Me.grpRevaluations = New System.Windows.Forms.GroupBox
        Me.txtRevalHistory = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.LnkLblDpSchReqd = New System.Windows.Forms.LinkLabel
        Me.chkDepreciationReqd = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.pnlAssetAllocation = New System.Windows.Forms.Panel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.lnkLblAddPartialPayment = New System.Windows.Forms.LinkLabel
        Me.cboBankAccounts = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cbxTransactionToGenerate = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboTaxOnCostOfAcquisition = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboTaxOnPurchasePrice = New System.Windows.Forms.ComboBox
        Me.Lbl5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me._UclPostCode = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me._UclCountry = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me._UclState = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me._UclSuburb = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me._UclStreet = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me._UclShortName = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me._UclID = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me._RBttnImpNO = New System.Windows.Forms.RadioButton
        Me._RBttnImpYes = New System.Windows.Forms.RadioButton
        Me._LblImp = New System.Windows.Forms.Label
        Me.TabInsurance = New System.Windows.Forms.TabPage
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.LBxTenants = New System.Windows.Forms.ListBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LbxtenantsInCommon = New System.Windows.Forms.ListBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.LnkLblAddreminder = New System.Windows.Forms.LinkLabel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me._RTBPolicyDescription = New System.Windows.Forms.RichTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me._TbxPolicyNumber = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblUserDefInfo = New System.Windows.Forms.Label
        Me.pnlUserDefined = New System.Windows.Forms.Panel
        Me.TabOwnership = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me._RtbDescription = New System.Windows.Forms.RichTextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TBxOwnershipTotal = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.PnlOwnsershipTable = New System.Windows.Forms.Panel
        Me.dtxOwnershipPercentage = New DecimalTextBox
        Me.dctInstallAndReadyForUse = New DateControl
        Me.cbxPurchasePrice = New CurrencyBox
        Me.cbxTaxAmtOnCostOfAcquisition = New CurrencyBox
        Me.cbxCostOfAcq = New CurrencyBox
        Me.cbxTaxAmountOnPurchase = New CurrencyBox
        Me.dctAcquisitionDate = New DateControl
        Me._AssetParentSelector1 = New AssetParentSelector
        Me.BusinessCardLine2 = New BusinessCardLine
        Me._DCPolicyRenewalDate = New DateControl
        Me._DCPolicyStartdate = New DateControl
        Me._CuBxInsuredValue = New CurrencyBox
        Me._AccountLnAccumulatedDepreciation = New AccountLine
        Me.BusinessCardLine1 = New BusinessCardLine
        Me._AccountLineDepreciationExpense = New AccountLine
        Me.atcAttachments = New AttachmentsControl
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me._TabControl.SuspendLayout()
        Me.TabMain.SuspendLayout()
        Me.grpRevaluations.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabInsurance.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabOwnership.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkLabel3)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(19, 30)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(144, 13)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Foreign Exchange Calculator"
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
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(112, 464)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 3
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
        Me.btnAddNew.TabIndex = 2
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
        Me.btnCancel.TabIndex = 1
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
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "       Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.grpMain.Controls.Add(Me._TabControl)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(800, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        '_TabControl
        '
        Me._TabControl.Controls.Add(Me.TabMain)
        Me._TabControl.Controls.Add(Me.TabInsurance)
        Me._TabControl.Controls.Add(Me.TabOwnership)
        Me._TabControl.Location = New System.Drawing.Point(8, 16)
        Me._TabControl.Name = "_TabControl"
        Me._TabControl.SelectedIndex = 0
        Me._TabControl.Size = New System.Drawing.Size(784, 512)
        Me._TabControl.TabIndex = 0
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.grpRevaluations)
        Me.TabMain.Controls.Add(Me.GroupBox9)
        Me.TabMain.Controls.Add(Me.GroupBox8)
        Me.TabMain.Controls.Add(Me.GroupBox7)
        Me.TabMain.Controls.Add(Me.GroupBox5)
        Me.TabMain.Controls.Add(Me.GroupBox4)
        Me.TabMain.Location = New System.Drawing.Point(4, 22)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.Size = New System.Drawing.Size(776, 486)
        Me.TabMain.TabIndex = 0
        Me.TabMain.Text = "Main"
        '
        'grpRevaluations
        '
        Me.grpRevaluations.Controls.Add(Me.txtRevalHistory)
        Me.grpRevaluations.Controls.Add(Me.Label17)
        Me.grpRevaluations.Location = New System.Drawing.Point(392, 373)
        Me.grpRevaluations.Name = "grpRevaluations"
        Me.grpRevaluations.Size = New System.Drawing.Size(379, 107)
        Me.grpRevaluations.TabIndex = 5
        Me.grpRevaluations.TabStop = False
        '
        'txtRevalHistory
        '
        Me.txtRevalHistory.Location = New System.Drawing.Point(150, 12)
        Me.txtRevalHistory.Multiline = True
        Me.txtRevalHistory.Name = "txtRevalHistory"
        Me.txtRevalHistory.ReadOnly = True
        Me.txtRevalHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRevalHistory.Size = New System.Drawing.Size(224, 86)
        Me.txtRevalHistory.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Revaluation History"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.LnkLblDpSchReqd)
        Me.GroupBox9.Controls.Add(Me.chkDepreciationReqd)
        Me.GroupBox9.Controls.Add(Me.dtxOwnershipPercentage)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.dctInstallAndReadyForUse)
        Me.GroupBox9.Location = New System.Drawing.Point(392, 272)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(379, 98)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        '
        'LnkLblDpSchReqd
        '
        Me.LnkLblDpSchReqd.Location = New System.Drawing.Point(172, 76)
        Me.LnkLblDpSchReqd.Name = "LnkLblDpSchReqd"
        Me.LnkLblDpSchReqd.Size = New System.Drawing.Size(120, 16)
        Me.LnkLblDpSchReqd.TabIndex = 4
        Me.LnkLblDpSchReqd.TabStop = True
        Me.LnkLblDpSchReqd.Text = "Depreciation Schedule"
        '
        'chkDepreciationReqd
        '
        Me.chkDepreciationReqd.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDepreciationReqd.Location = New System.Drawing.Point(8, 71)
        Me.chkDepreciationReqd.Name = "chkDepreciationReqd"
        Me.chkDepreciationReqd.Size = New System.Drawing.Size(156, 24)
        Me.chkDepreciationReqd.TabIndex = 3
        Me.chkDepreciationReqd.Text = "Depreciation Required?"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 23)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Ownership Percentage:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(136, 32)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Install and Ready for use Date: "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.txtTotal)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.pnlAssetAllocation)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 272)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(376, 208)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(16, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 21)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "Asset Allocation"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(284, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 20)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(224, 176)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(56, 21)
        Me.txtTotal.TabIndex = 1
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(56, 176)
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
        Me.pnlAssetAllocation.Size = New System.Drawing.Size(360, 128)
        Me.pnlAssetAllocation.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cbxPurchasePrice)
        Me.GroupBox7.Controls.Add(Me.lnkLblAddPartialPayment)
        Me.GroupBox7.Controls.Add(Me.cboBankAccounts)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.cbxTransactionToGenerate)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.cbxTaxAmtOnCostOfAcquisition)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.cboTaxOnCostOfAcquisition)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.cbxCostOfAcq)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.cbxTaxAmountOnPurchase)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.cboTaxOnPurchasePrice)
        Me.GroupBox7.Controls.Add(Me.Lbl5)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.dctAcquisitionDate)
        Me.GroupBox7.Location = New System.Drawing.Point(392, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(379, 264)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        '
        'lnkLblAddPartialPayment
        '
        Me.lnkLblAddPartialPayment.Location = New System.Drawing.Point(270, 16)
        Me.lnkLblAddPartialPayment.Name = "lnkLblAddPartialPayment"
        Me.lnkLblAddPartialPayment.Size = New System.Drawing.Size(104, 24)
        Me.lnkLblAddPartialPayment.TabIndex = 1
        Me.lnkLblAddPartialPayment.TabStop = True
        Me.lnkLblAddPartialPayment.Text = "Add/View Payment"
        Me.lnkLblAddPartialPayment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBankAccounts
        '
        Me.cboBankAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankAccounts.Items.AddRange(New Object() {"--Select--"})
        Me.cboBankAccounts.Location = New System.Drawing.Point(150, 214)
        Me.cboBankAccounts.Name = "cboBankAccounts"
        Me.cboBankAccounts.Size = New System.Drawing.Size(144, 21)
        Me.cboBankAccounts.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 214)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(136, 23)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Bank Account to Use:  *"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxTransactionToGenerate
        '
        Me.cbxTransactionToGenerate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTransactionToGenerate.Items.AddRange(New Object() {"--Select--", "None", "Cash Payment", "General Journal"})
        Me.cbxTransactionToGenerate.Location = New System.Drawing.Point(150, 190)
        Me.cbxTransactionToGenerate.Name = "cbxTransactionToGenerate"
        Me.cbxTransactionToGenerate.Size = New System.Drawing.Size(144, 21)
        Me.cbxTransactionToGenerate.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 23)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Transaction to Generate:  *"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 166)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(156, 23)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Tax Amount on Cost of Acq.:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboTaxOnCostOfAcquisition
        '
        Me.cboTaxOnCostOfAcquisition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxOnCostOfAcquisition.Items.AddRange(New Object() {"--Select--", "None", "GST-NC"})
        Me.cboTaxOnCostOfAcquisition.Location = New System.Drawing.Point(150, 142)
        Me.cboTaxOnCostOfAcquisition.Name = "cboTaxOnCostOfAcquisition"
        Me.cboTaxOnCostOfAcquisition.Size = New System.Drawing.Size(144, 21)
        Me.cboTaxOnCostOfAcquisition.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 23)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Tax on Cost of Acquisition:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 23)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Cost of Acquisition(ex Tax):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 23)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Tax Amount on Purchase:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboTaxOnPurchasePrice
        '
        Me.cboTaxOnPurchasePrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxOnPurchasePrice.Items.AddRange(New Object() {"--Select--", "None", "GST-NC"})
        Me.cboTaxOnPurchasePrice.Location = New System.Drawing.Point(150, 70)
        Me.cboTaxOnPurchasePrice.Name = "cboTaxOnPurchasePrice"
        Me.cboTaxOnPurchasePrice.Size = New System.Drawing.Size(144, 21)
        Me.cboTaxOnPurchasePrice.TabIndex = 3
        '
        'Lbl5
        '
        Me.Lbl5.Location = New System.Drawing.Point(8, 70)
        Me.Lbl5.Name = "Lbl5"
        Me.Lbl5.Size = New System.Drawing.Size(120, 23)
        Me.Lbl5.TabIndex = 11
        Me.Lbl5.Text = "Tax on Purchase Price:"
        Me.Lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 23)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Purchase price (ex Tax):  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Date of Acquisition:  *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me._UclPostCode)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me._UclCountry)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me._UclState)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me._UclSuburb)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me._UclStreet)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(376, 144)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        '_UclPostCode
        '
        Me._UclPostCode.Location = New System.Drawing.Point(128, 109)
        Me._UclPostCode.Name = "_UclPostCode"
        Me._UclPostCode.Size = New System.Drawing.Size(144, 21)
        Me._UclPostCode.TabIndex = 4
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(8, 109)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(100, 23)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "Zip / Postcode:"
        '
        '_UclCountry
        '
        Me._UclCountry.Location = New System.Drawing.Point(128, 85)
        Me._UclCountry.Name = "_UclCountry"
        Me._UclCountry.Size = New System.Drawing.Size(144, 21)
        Me._UclCountry.TabIndex = 3
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(8, 85)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(100, 23)
        Me.Label40.TabIndex = 25
        Me.Label40.Text = "Country:"
        '
        '_UclState
        '
        Me._UclState.Location = New System.Drawing.Point(128, 61)
        Me._UclState.Name = "_UclState"
        Me._UclState.Size = New System.Drawing.Size(144, 21)
        Me._UclState.TabIndex = 2
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 61)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(100, 23)
        Me.Label39.TabIndex = 23
        Me.Label39.Text = "State / Province:"
        '
        '_UclSuburb
        '
        Me._UclSuburb.Location = New System.Drawing.Point(128, 37)
        Me._UclSuburb.Name = "_UclSuburb"
        Me._UclSuburb.Size = New System.Drawing.Size(144, 21)
        Me._UclSuburb.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(8, 37)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(100, 23)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "Suburb / Town:"
        '
        '_UclStreet
        '
        Me._UclStreet.Location = New System.Drawing.Point(128, 13)
        Me._UclStreet.Name = "_UclStreet"
        Me._UclStreet.Size = New System.Drawing.Size(144, 21)
        Me._UclStreet.TabIndex = 0
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 14)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 23)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "Street:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me._UclShortName)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me._UclID)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me._AssetParentSelector1)
        Me.GroupBox4.Controls.Add(Me._RBttnImpNO)
        Me.GroupBox4.Controls.Add(Me._RBttnImpYes)
        Me.GroupBox4.Controls.Add(Me._LblImp)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(376, 120)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        '_UclShortName
        '
        Me._UclShortName.Location = New System.Drawing.Point(128, 32)
        Me._UclShortName.Name = "_UclShortName"
        Me._UclShortName.Size = New System.Drawing.Size(144, 21)
        Me._UclShortName.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 23)
        Me.Label36.TabIndex = 12
        Me.Label36.Text = "Shortname:  *"
        '
        '_UclID
        '
        Me._UclID.Location = New System.Drawing.Point(128, 8)
        Me._UclID.Name = "_UclID"
        Me._UclID.ReadOnly = True
        Me._UclID.Size = New System.Drawing.Size(144, 21)
        Me._UclID.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 23)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "ID:"
        '
        '_RBttnImpNO
        '
        Me._RBttnImpNO.Checked = True
        Me._RBttnImpNO.Location = New System.Drawing.Point(312, 64)
        Me._RBttnImpNO.Name = "_RBttnImpNO"
        Me._RBttnImpNO.Size = New System.Drawing.Size(40, 16)
        Me._RBttnImpNO.TabIndex = 3
        Me._RBttnImpNO.TabStop = True
        Me._RBttnImpNO.Text = "No"
        '
        '_RBttnImpYes
        '
        Me._RBttnImpYes.Location = New System.Drawing.Point(264, 64)
        Me._RBttnImpYes.Name = "_RBttnImpYes"
        Me._RBttnImpYes.Size = New System.Drawing.Size(44, 16)
        Me._RBttnImpYes.TabIndex = 2
        Me._RBttnImpYes.Text = "Yes"
        '
        '_LblImp
        '
        Me._LblImp.Location = New System.Drawing.Point(10, 64)
        Me._LblImp.Name = "_LblImp"
        Me._LblImp.Size = New System.Drawing.Size(280, 16)
        Me._LblImp.TabIndex = 2
        Me._LblImp.Text = "Is this an improvement to an existing Asset?"
        '
        'TabInsurance
        '
        Me.TabInsurance.Controls.Add(Me.GroupBox15)
        Me.TabInsurance.Controls.Add(Me.GroupBox13)
        Me.TabInsurance.Controls.Add(Me.GroupBox12)
        Me.TabInsurance.Controls.Add(Me.GroupBox10)
        Me.TabInsurance.Controls.Add(Me.GroupBox17)
        Me.TabInsurance.Location = New System.Drawing.Point(4, 22)
        Me.TabInsurance.Name = "TabInsurance"
        Me.TabInsurance.Size = New System.Drawing.Size(776, 486)
        Me.TabInsurance.TabIndex = 1
        Me.TabInsurance.Text = "Insurance, Manager, Tenants"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label31)
        Me.GroupBox15.Controls.Add(Me.LinkLabel7)
        Me.GroupBox15.Controls.Add(Me.LinkLabel5)
        Me.GroupBox15.Controls.Add(Me.LinkLabel6)
        Me.GroupBox15.Controls.Add(Me.LBxTenants)
        Me.GroupBox15.Location = New System.Drawing.Point(408, 232)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(360, 248)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(112, 20)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Tenants"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.Location = New System.Drawing.Point(156, 224)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(34, 16)
        Me.LinkLabel7.TabIndex = 2
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "View"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Location = New System.Drawing.Point(300, 224)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(48, 16)
        Me.LinkLabel5.TabIndex = 3
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Remove"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel6
        '
        Me.LinkLabel6.Location = New System.Drawing.Point(12, 224)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(28, 16)
        Me.LinkLabel6.TabIndex = 1
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Add"
        '
        'LBxTenants
        '
        Me.LBxTenants.Location = New System.Drawing.Point(12, 40)
        Me.LBxTenants.Name = "LBxTenants"
        Me.LBxTenants.Size = New System.Drawing.Size(336, 160)
        Me.LBxTenants.TabIndex = 0
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label30)
        Me.GroupBox13.Controls.Add(Me.LinkLabel2)
        Me.GroupBox13.Controls.Add(Me.LinkLabel1)
        Me.GroupBox13.Controls.Add(Me.LbxtenantsInCommon)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 360)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(392, 120)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 16)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Tenants In Common"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(336, 96)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(48, 16)
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Remove"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(8, 96)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Add"
        '
        'LbxtenantsInCommon
        '
        Me.LbxtenantsInCommon.Location = New System.Drawing.Point(8, 32)
        Me.LbxtenantsInCommon.Name = "LbxtenantsInCommon"
        Me.LbxtenantsInCommon.Size = New System.Drawing.Size(376, 56)
        Me.LbxtenantsInCommon.TabIndex = 0
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.BusinessCardLine2)
        Me.GroupBox12.Controls.Add(Me.LnkLblAddreminder)
        Me.GroupBox12.Controls.Add(Me._DCPolicyRenewalDate)
        Me.GroupBox12.Controls.Add(Me._DCPolicyStartdate)
        Me.GroupBox12.Controls.Add(Me.Label24)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me._RTBPolicyDescription)
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.GroupBox12.Controls.Add(Me._TbxPolicyNumber)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.GroupBox12.Controls.Add(Me._CuBxInsuredValue)
        Me.GroupBox12.Controls.Add(Me.Label20)
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(392, 248)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        '
        'LnkLblAddreminder
        '
        Me.LnkLblAddreminder.Location = New System.Drawing.Point(288, 224)
        Me.LnkLblAddreminder.Name = "LnkLblAddreminder"
        Me.LnkLblAddreminder.Size = New System.Drawing.Size(96, 16)
        Me.LnkLblAddreminder.TabIndex = 6
        Me.LnkLblAddreminder.TabStop = True
        Me.LnkLblAddreminder.Text = "Add To Calendar"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 216)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 23)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "Policy Renewal Date:"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 192)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 23)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Policy Start Date:"
        '
        '_RTBPolicyDescription
        '
        Me._RTBPolicyDescription.Location = New System.Drawing.Point(128, 88)
        Me._RTBPolicyDescription.Name = "_RTBPolicyDescription"
        Me._RTBPolicyDescription.Size = New System.Drawing.Size(146, 96)
        Me._RTBPolicyDescription.TabIndex = 3
        Me._RTBPolicyDescription.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 23)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Policy Description:"
        '
        '_TbxPolicyNumber
        '
        Me._TbxPolicyNumber.Location = New System.Drawing.Point(128, 64)
        Me._TbxPolicyNumber.Name = "_TbxPolicyNumber"
        Me._TbxPolicyNumber.Size = New System.Drawing.Size(146, 21)
        Me._TbxPolicyNumber.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 23)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Policy Number:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 23)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Insured Value:"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 23)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Insurer:"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me._AccountLnAccumulatedDepreciation)
        Me.GroupBox10.Controls.Add(Me.Label26)
        Me.GroupBox10.Controls.Add(Me.BusinessCardLine1)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me._AccountLineDepreciationExpense)
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(392, 104)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 26)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "Accumulated Depreciation:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 23)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Managed By:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 23)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Depreciation Expense:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label29)
        Me.GroupBox17.Controls.Add(Me.lblUserDefInfo)
        Me.GroupBox17.Controls.Add(Me.pnlUserDefined)
        Me.GroupBox17.Location = New System.Drawing.Point(408, 8)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(360, 224)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(112, 20)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "User Defined Values"
        '
        'lblUserDefInfo
        '
        Me.lblUserDefInfo.Location = New System.Drawing.Point(8, 32)
        Me.lblUserDefInfo.Name = "lblUserDefInfo"
        Me.lblUserDefInfo.Size = New System.Drawing.Size(344, 20)
        Me.lblUserDefInfo.TabIndex = 0
        Me.lblUserDefInfo.Visible = False
        '
        'pnlUserDefined
        '
        Me.pnlUserDefined.AutoScroll = True
        Me.pnlUserDefined.Location = New System.Drawing.Point(8, 56)
        Me.pnlUserDefined.Name = "pnlUserDefined"
        Me.pnlUserDefined.Size = New System.Drawing.Size(344, 160)
        Me.pnlUserDefined.TabIndex = 0
        '
        'TabOwnership
        '
        Me.TabOwnership.Controls.Add(Me.GroupBox16)
        Me.TabOwnership.Controls.Add(Me.GroupBox6)
        Me.TabOwnership.Controls.Add(Me.GroupBox14)
        Me.TabOwnership.Location = New System.Drawing.Point(4, 22)
        Me.TabOwnership.Name = "TabOwnership"
        Me.TabOwnership.Size = New System.Drawing.Size(776, 486)
        Me.TabOwnership.TabIndex = 2
        Me.TabOwnership.Text = "Ownership Table, Description, Attachments"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label33)
        Me.GroupBox16.Controls.Add(Me.atcAttachments)
        Me.GroupBox16.Location = New System.Drawing.Point(8, 240)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(360, 240)
        Me.GroupBox16.TabIndex = 0
        Me.GroupBox16.TabStop = False
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 20)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "Attach Files"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me._RtbDescription)
        Me.GroupBox6.Location = New System.Drawing.Point(376, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(392, 472)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(8, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(112, 20)
        Me.Label34.TabIndex = 23
        Me.Label34.Text = "Description"
        '
        '_RtbDescription
        '
        Me._RtbDescription.Location = New System.Drawing.Point(8, 40)
        Me._RtbDescription.Name = "_RtbDescription"
        Me._RtbDescription.Size = New System.Drawing.Size(376, 424)
        Me._RtbDescription.TabIndex = 0
        Me._RtbDescription.Text = ""
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label32)
        Me.GroupBox14.Controls.Add(Me.Label27)
        Me.GroupBox14.Controls.Add(Me.TBxOwnershipTotal)
        Me.GroupBox14.Controls.Add(Me.Label28)
        Me.GroupBox14.Controls.Add(Me.PnlOwnsershipTable)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(360, 232)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(16, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 20)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "Ownership Table"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(323, 197)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 23)
        Me.Label27.TabIndex = 20
        Me.Label27.Text = "%"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TBxOwnershipTotal
        '
        Me.TBxOwnershipTotal.Location = New System.Drawing.Point(264, 200)
        Me.TBxOwnershipTotal.Name = "TBxOwnershipTotal"
        Me.TBxOwnershipTotal.ReadOnly = True
        Me.TBxOwnershipTotal.Size = New System.Drawing.Size(56, 21)
        Me.TBxOwnershipTotal.TabIndex = 1
        Me.TBxOwnershipTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(56, 200)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(100, 23)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Total:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PnlOwnsershipTable
        '
        Me.PnlOwnsershipTable.Location = New System.Drawing.Point(8, 40)
        Me.PnlOwnsershipTable.Name = "PnlOwnsershipTable"
        Me.PnlOwnsershipTable.Size = New System.Drawing.Size(344, 152)
        Me.PnlOwnsershipTable.TabIndex = 0
        '
        'dtxOwnershipPercentage
        '
        Me.dtxOwnershipPercentage.DecimalPlaces = 2
        Me.dtxOwnershipPercentage.EnforceDecimalPlaces = False
        Me.dtxOwnershipPercentage.Location = New System.Drawing.Point(150, 48)
        Me.dtxOwnershipPercentage.Name = "dtxOwnershipPercentage"
        Me.dtxOwnershipPercentage.Size = New System.Drawing.Size(144, 21)
        Me.dtxOwnershipPercentage.TabIndex = 1
        Me.dtxOwnershipPercentage.Text = "100.00"
        Me.dtxOwnershipPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dctInstallAndReadyForUse
        '
        Me.dctInstallAndReadyForUse.DateValue = New Date(CType(0, Long))
        Me.dctInstallAndReadyForUse.Location = New System.Drawing.Point(150, 16)
        Me.dctInstallAndReadyForUse.Name = "dctInstallAndReadyForUse"
        Me.dctInstallAndReadyForUse.ReadOnly = False
        Me.dctInstallAndReadyForUse.SeparatorCharacter = "/"
        Me.dctInstallAndReadyForUse.Size = New System.Drawing.Size(112, 24)
        Me.dctInstallAndReadyForUse.TabIndex = 0
        Me.dctInstallAndReadyForUse.ToolTipText = ""
        '
        'cbxPurchasePrice
        '
        Me.cbxPurchasePrice.DecimalPlaces = 2
        Me.cbxPurchasePrice.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxPurchasePrice.EnforceDecimalPlaces = False
        Me.cbxPurchasePrice.Location = New System.Drawing.Point(150, 46)
        Me.cbxPurchasePrice.Name = "cbxPurchasePrice"
        Me.cbxPurchasePrice.Size = New System.Drawing.Size(144, 21)
        Me.cbxPurchasePrice.TabIndex = 2
        Me.cbxPurchasePrice.Text = "$ 0.00"
        Me.cbxPurchasePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxTaxAmtOnCostOfAcquisition
        '
        Me.cbxTaxAmtOnCostOfAcquisition.DecimalPlaces = 2
        Me.cbxTaxAmtOnCostOfAcquisition.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxAmtOnCostOfAcquisition.EnforceDecimalPlaces = False
        Me.cbxTaxAmtOnCostOfAcquisition.Location = New System.Drawing.Point(150, 166)
        Me.cbxTaxAmtOnCostOfAcquisition.Name = "cbxTaxAmtOnCostOfAcquisition"
        Me.cbxTaxAmtOnCostOfAcquisition.Size = New System.Drawing.Size(144, 21)
        Me.cbxTaxAmtOnCostOfAcquisition.TabIndex = 7
        Me.cbxTaxAmtOnCostOfAcquisition.Text = "$ 0.00"
        Me.cbxTaxAmtOnCostOfAcquisition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCostOfAcq
        '
        Me.cbxCostOfAcq.DecimalPlaces = 2
        Me.cbxCostOfAcq.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCostOfAcq.EnforceDecimalPlaces = False
        Me.cbxCostOfAcq.Location = New System.Drawing.Point(150, 118)
        Me.cbxCostOfAcq.Name = "cbxCostOfAcq"
        Me.cbxCostOfAcq.Size = New System.Drawing.Size(144, 21)
        Me.cbxCostOfAcq.TabIndex = 5
        Me.cbxCostOfAcq.Text = "$ 0.00"
        Me.cbxCostOfAcq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxTaxAmountOnPurchase
        '
        Me.cbxTaxAmountOnPurchase.DecimalPlaces = 2
        Me.cbxTaxAmountOnPurchase.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxAmountOnPurchase.EnforceDecimalPlaces = False
        Me.cbxTaxAmountOnPurchase.Location = New System.Drawing.Point(150, 94)
        Me.cbxTaxAmountOnPurchase.Name = "cbxTaxAmountOnPurchase"
        Me.cbxTaxAmountOnPurchase.Size = New System.Drawing.Size(144, 21)
        Me.cbxTaxAmountOnPurchase.TabIndex = 4
        Me.cbxTaxAmountOnPurchase.Text = "$ 0.00"
        Me.cbxTaxAmountOnPurchase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dctAcquisitionDate
        '
        Me.dctAcquisitionDate.DateValue = New Date(CType(0, Long))
        Me.dctAcquisitionDate.Location = New System.Drawing.Point(150, 16)
        Me.dctAcquisitionDate.Name = "dctAcquisitionDate"
        Me.dctAcquisitionDate.ReadOnly = False
        Me.dctAcquisitionDate.SeparatorCharacter = "/"
        Me.dctAcquisitionDate.Size = New System.Drawing.Size(112, 24)
        Me.dctAcquisitionDate.TabIndex = 0
        Me.dctAcquisitionDate.ToolTipText = ""
        '
        '_AssetParentSelector1
        '
        Me._AssetParentSelector1.CustomAssetClassNumber = Nothing
        Me._AssetParentSelector1.CustomAssetStatus = AssetStatus.Current
        Me._AssetParentSelector1.CustomAssettoExclude = Nothing
        Me._AssetParentSelector1.CustomLabelText = "Parent"
        Me._AssetParentSelector1.CustomTextBoxDisabled = False
        Me._AssetParentSelector1.CustomTextBoxText = ""
        Me._AssetParentSelector1.CustomTextBoxToolTip = "Use Browse or Reset below to set the parent Asset to which this one is an improve" & _
            "ment."
        Me._AssetParentSelector1.Location = New System.Drawing.Point(2, 80)
        Me._AssetParentSelector1.Name = "_AssetParentSelector1"
        Me._AssetParentSelector1.Size = New System.Drawing.Size(366, 32)
        Me._AssetParentSelector1.TabIndex = 4
        '
        'BusinessCardLine2
        '
        Me.BusinessCardLine2.Card = Nothing
        Me.BusinessCardLine2.Location = New System.Drawing.Point(128, 16)
        Me.BusinessCardLine2.Name = "BusinessCardLine2"
        Me.BusinessCardLine2.Size = New System.Drawing.Size(256, 24)
        Me.BusinessCardLine2.TabIndex = 0
        '
        '_DCPolicyRenewalDate
        '
        Me._DCPolicyRenewalDate.DateValue = New Date(CType(0, Long))
        Me._DCPolicyRenewalDate.Location = New System.Drawing.Point(160, 216)
        Me._DCPolicyRenewalDate.Name = "_DCPolicyRenewalDate"
        Me._DCPolicyRenewalDate.ReadOnly = False
        Me._DCPolicyRenewalDate.SeparatorCharacter = "/"
        Me._DCPolicyRenewalDate.Size = New System.Drawing.Size(120, 24)
        Me._DCPolicyRenewalDate.TabIndex = 5
        Me._DCPolicyRenewalDate.ToolTipText = ""
        '
        '_DCPolicyStartdate
        '
        Me._DCPolicyStartdate.DateValue = New Date(CType(0, Long))
        Me._DCPolicyStartdate.Location = New System.Drawing.Point(160, 192)
        Me._DCPolicyStartdate.Name = "_DCPolicyStartdate"
        Me._DCPolicyStartdate.ReadOnly = False
        Me._DCPolicyStartdate.SeparatorCharacter = "/"
        Me._DCPolicyStartdate.Size = New System.Drawing.Size(136, 24)
        Me._DCPolicyStartdate.TabIndex = 4
        Me._DCPolicyStartdate.ToolTipText = ""
        '
        '_CuBxInsuredValue
        '
        Me._CuBxInsuredValue.DecimalPlaces = 2
        Me._CuBxInsuredValue.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me._CuBxInsuredValue.EnforceDecimalPlaces = False
        Me._CuBxInsuredValue.Location = New System.Drawing.Point(128, 40)
        Me._CuBxInsuredValue.Name = "_CuBxInsuredValue"
        Me._CuBxInsuredValue.Size = New System.Drawing.Size(146, 21)
        Me._CuBxInsuredValue.TabIndex = 1
        Me._CuBxInsuredValue.Text = "$ 0.00"
        Me._CuBxInsuredValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_AccountLnAccumulatedDepreciation
        '
        Me._AccountLnAccumulatedDepreciation.Account = Nothing
        Me._AccountLnAccumulatedDepreciation.AccountNumber = ""
        Me._AccountLnAccumulatedDepreciation.Filter = AccountPickerFilter.None
        Me._AccountLnAccumulatedDepreciation.Location = New System.Drawing.Point(128, 72)
        Me._AccountLnAccumulatedDepreciation.Name = "_AccountLnAccumulatedDepreciation"
        Me._AccountLnAccumulatedDepreciation.Size = New System.Drawing.Size(198, 24)
        Me._AccountLnAccumulatedDepreciation.TabIndex = 2
        Me._AccountLnAccumulatedDepreciation.ToolTip_Browse = ""
        Me._AccountLnAccumulatedDepreciation.ToolTip_TextBox = ""
        '
        'BusinessCardLine1
        '
        Me.BusinessCardLine1.Card = Nothing
        Me.BusinessCardLine1.Location = New System.Drawing.Point(128, 16)
        Me.BusinessCardLine1.Name = "BusinessCardLine1"
        Me.BusinessCardLine1.Size = New System.Drawing.Size(256, 24)
        Me.BusinessCardLine1.TabIndex = 0
        '
        '_AccountLineDepreciationExpense
        '
        Me._AccountLineDepreciationExpense.Account = Nothing
        Me._AccountLineDepreciationExpense.AccountNumber = ""
        Me._AccountLineDepreciationExpense.Filter = AccountPickerFilter.None
        Me._AccountLineDepreciationExpense.Location = New System.Drawing.Point(128, 42)
        Me._AccountLineDepreciationExpense.Name = "_AccountLineDepreciationExpense"
        Me._AccountLineDepreciationExpense.Size = New System.Drawing.Size(198, 24)
        Me._AccountLineDepreciationExpense.TabIndex = 1
        Me._AccountLineDepreciationExpense.ToolTip_Browse = ""
        Me._AccountLineDepreciationExpense.ToolTip_TextBox = ""
        '
        'atcAttachments
        '
        Me.atcAttachments.Location = New System.Drawing.Point(8, 48)
        Me.atcAttachments.Name = "atcAttachments"
        Me.atcAttachments.Size = New System.Drawing.Size(344, 184)
        Me.atcAttachments.TabIndex = 0
        '
        'FrmAddManagePhysicalStandard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1022, 664)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAddManagePhysicalStandard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add / Manage Physical Asset"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me._TabControl.ResumeLayout(False)
        Me.TabMain.ResumeLayout(False)
        Me.grpRevaluations.ResumeLayout(False)
        Me.grpRevaluations.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabInsurance.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.TabOwnership.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
