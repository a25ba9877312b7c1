Partial Public Class FrmAddManageFinancialDerivative
    Inherits System.Windows.Forms.Form

#Region " Control Links "
    Friend WithEvents dtxNumberOfContracts As DecimalTextBox
    Friend WithEvents ctxStrikePrice As CurrencyBox
    Friend WithEvents dctExpiryDate As DateControl
    Friend WithEvents dtxUnitsCoveredPerContract As DecimalTextBox
    Friend WithEvents cmbDerivativeExchange As System.Windows.Forms.ComboBox
    Friend WithEvents txtDerivativeCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDisplayedAs As System.Windows.Forms.TextBox
    Friend WithEvents ctxTotalPremium As CurrencyBox
    Friend WithEvents ctxBrokerage As CurrencyBox
    Friend WithEvents cmbTaxOnBrokerage As System.Windows.Forms.ComboBox
    Friend WithEvents ctxTaxAmountOnBrokerage As CurrencyBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbUnderlyingExchange As System.Windows.Forms.ComboBox
    Friend WithEvents lblExchange As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblCodeShortname As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbPutCall As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ctrAttachments As AttachmentsControl
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents dctDateTakenWritten As DateControl
    Friend WithEvents cmbUnderlyingAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBankAccountToUse As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTransactionToGenerate As System.Windows.Forms.ComboBox
    Friend WithEvents txtUnderlyingCodeOrShortname As System.Windows.Forms.TextBox
    Friend WithEvents pnlAssetAllocation As System.Windows.Forms.Panel
    Friend WithEvents lblUserDefInfo As System.Windows.Forms.Label
    Friend WithEvents pnlOwnership As System.Windows.Forms.Panel
    Friend WithEvents pnlOwnershipTable As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents bclAdvisor As BusinessCardLine
    Friend WithEvents bclBroker As BusinessCardLine
    Friend WithEvents bclFundManager As BusinessCardLine
    Friend WithEvents dtxOwnershipTableTotal As DecimalTextBox
    Friend WithEvents dtxAllocationTotal As DecimalTextBox
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs only after InitializeComponent, so every currency box already exists.
        Utilities.SetToLocal(Me)

        'Set control colours
        Me.tbpMain.BackColor = SystemColors.Control
        Me.tbpAdditional.BackColor = SystemColors.Control
        Me.tbpPayoff.BackColor = SystemColors.Control

        Me.chart1.Data.Clear()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    'It creates the controls declared in the form's partial files, in a plain layout in the form of
    'FrmAddManageFinancialStandard: details, contract, underlying, premium and accounting on the Main
    'tab; ownership, user defined values, parties, attachments and settlement on the Additional tab;
    'the pay-off chart with its options on the Payoff Chart tab.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblAssetDisplay = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.trvItems = New System.Windows.Forms.TreeView()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.tbcMain = New System.Windows.Forms.TabControl()
        Me.tbpMain = New System.Windows.Forms.TabPage()
        Me.tbpAdditional = New System.Windows.Forms.TabPage()
        Me.tbpPayoff = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAssociations = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbAction = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbPutCall = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbStyle = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDerivativeCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbDerivativeExchange = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDisplayedAs = New System.Windows.Forms.TextBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dctDateTakenWritten = New DateControl()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dctExpiryDate = New DateControl()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtxNumberOfContracts = New DecimalTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtxUnitsCoveredPerContract = New DecimalTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ctxStrikePrice = New CurrencyBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlAssetAllocation = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.dtxAllocationTotal = New DecimalTextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbUnderlyingAssetClass = New System.Windows.Forms.ComboBox()
        Me.lblCodeShortname = New System.Windows.Forms.Label()
        Me.txtUnderlyingCodeOrShortname = New System.Windows.Forms.TextBox()
        Me.lblExchange = New System.Windows.Forms.Label()
        Me.cmbUnderlyingExchange = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblPremium = New System.Windows.Forms.Label()
        Me.ctxTotalPremium = New CurrencyBox()
        Me.lblTaxOnPremium = New System.Windows.Forms.Label()
        Me.cmbTaxOnPremium = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ctxTaxAmountOnPremium = New CurrencyBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ctxBrokerage = New CurrencyBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbTaxOnBrokerage = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ctxTaxAmountOnBrokerage = New CurrencyBox()
        Me.lblIncome = New System.Windows.Forms.Label()
        Me.aclIncome = New AccountLine()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbTransactionToGenerate = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbBankAccountToUse = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ctxMarketValue = New CurrencyBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtRevalHistory = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.pnlOwnership = New System.Windows.Forms.Panel()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pnlOwnershipTable = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dtxOwnershipTableTotal = New DecimalTextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtSettlement = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblUserDefInfo = New System.Windows.Forms.Label()
        Me.pnlUserDefined = New System.Windows.Forms.Panel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.bclFundManager = New BusinessCardLine()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.bclBroker = New BusinessCardLine()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.bclAdvisor = New BusinessCardLine()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ctrAttachments = New AttachmentsControl()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbChartAction = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbChartPutCall = New System.Windows.Forms.ComboBox()
        Me.lblGraphPremium = New System.Windows.Forms.Label()
        Me.ctxChartPremium = New CurrencyBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ctxChartStrikePrice = New CurrencyBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtChartSeriesName = New System.Windows.Forms.TextBox()
        Me.btnDrawNew = New System.Windows.Forms.Button()
        Me.btnAddToExisting = New System.Windows.Forms.Button()
        Me.btnClearGraph = New System.Windows.Forms.Button()
        Me.btnRemoveLastAdded = New System.Windows.Forms.Button()
        Me.btnNetEffect = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nudXMin = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudXMax = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nudYMin = New System.Windows.Forms.NumericUpDown()
        Me.lblYMax = New System.Windows.Forms.Label()
        Me.nudYMax = New System.Windows.Forms.NumericUpDown()
        Me.grpDiagram = New System.Windows.Forms.GroupBox()
        Me.chart1 = New DravoTec.WinForms.Chart()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        CType(Me.chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tbcMain.SuspendLayout()
        Me.tbpMain.SuspendLayout()
        Me.tbpAdditional.SuspendLayout()
        Me.tbpPayoff.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.grpDiagram.SuspendLayout()
        CType(Me.nudXMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudXMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudYMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudYMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Controls.Add(Me.lblAssetDisplay)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        '
        'lblHeader
        '
        Me.lblHeader.Location = New System.Drawing.Point(16, 32)
        Me.lblHeader.Size = New System.Drawing.Size(520, 23)
        Me.lblHeader.Text = "Add / Manage Financial Derivatives"
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.TabIndex = 0
        '
        'lblAssetDisplay
        '
        Me.lblAssetDisplay.Location = New System.Drawing.Point(712, 32)
        Me.lblAssetDisplay.Size = New System.Drawing.Size(280, 23)
        Me.lblAssetDisplay.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblAssetDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAssetDisplay.Name = "lblAssetDisplay"
        Me.lblAssetDisplay.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 1
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(20, 30)
        Me.LinkLabel1.Size = New System.Drawing.Size(144, 13)
        Me.LinkLabel1.Text = "Foreign Exchange Calculator"
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(832, 24)
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(920, 24)
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.Text = "Exit"
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Location = New System.Drawing.Point(816, 64)
        Me.GroupBox3.Size = New System.Drawing.Size(200, 536)
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 2
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Size = New System.Drawing.Size(184, 408)
        Me.trvItems.HideSelection = False
        Me.trvItems.Name = "trvItems"
        Me.trvItems.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(24, 432)
        Me.btnAdd.Size = New System.Drawing.Size(80, 25)
        Me.btnAdd.Text = "Add"
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(112, 432)
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        '
        'btnAddNew
        '
        Me.btnAddNew.Location = New System.Drawing.Point(24, 464)
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.Text = "Add New"
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.TabIndex = 3
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(112, 464)
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.TabIndex = 4
        '
        'tbcMain
        '
        Me.tbcMain.Controls.Add(Me.tbpMain)
        Me.tbcMain.Controls.Add(Me.tbpAdditional)
        Me.tbcMain.Controls.Add(Me.tbpPayoff)
        Me.tbcMain.Location = New System.Drawing.Point(8, 64)
        Me.tbcMain.Size = New System.Drawing.Size(800, 536)
        Me.tbcMain.Name = "tbcMain"
        Me.tbcMain.TabIndex = 3
        '
        'tbpMain
        '
        Me.tbpMain.Controls.Add(Me.GroupBox4)
        Me.tbpMain.Controls.Add(Me.GroupBox5)
        Me.tbpMain.Controls.Add(Me.GroupBox9)
        Me.tbpMain.Controls.Add(Me.GroupBox6)
        Me.tbpMain.Controls.Add(Me.GroupBox7)
        Me.tbpMain.Controls.Add(Me.GroupBox8)
        Me.tbpMain.Controls.Add(Me.GroupBox19)
        Me.tbpMain.Location = New System.Drawing.Point(4, 22)
        Me.tbpMain.Size = New System.Drawing.Size(792, 510)
        Me.tbpMain.Text = "Main"
        Me.tbpMain.Name = "tbpMain"
        Me.tbpMain.TabIndex = 0
        '
        'tbpAdditional
        '
        Me.tbpAdditional.Controls.Add(Me.GroupBox11)
        Me.tbpAdditional.Controls.Add(Me.GroupBox12)
        Me.tbpAdditional.Controls.Add(Me.GroupBox16)
        Me.tbpAdditional.Controls.Add(Me.GroupBox13)
        Me.tbpAdditional.Controls.Add(Me.GroupBox10)
        Me.tbpAdditional.Controls.Add(Me.GroupBox14)
        Me.tbpAdditional.Controls.Add(Me.GroupBox15)
        Me.tbpAdditional.Location = New System.Drawing.Point(4, 22)
        Me.tbpAdditional.Size = New System.Drawing.Size(792, 510)
        Me.tbpAdditional.Text = "Additional"
        Me.tbpAdditional.Name = "tbpAdditional"
        Me.tbpAdditional.TabIndex = 1
        '
        'tbpPayoff
        '
        Me.tbpPayoff.Controls.Add(Me.GroupBox17)
        Me.tbpPayoff.Controls.Add(Me.GroupBox18)
        Me.tbpPayoff.Controls.Add(Me.grpDiagram)
        Me.tbpPayoff.Location = New System.Drawing.Point(4, 22)
        Me.tbpPayoff.Size = New System.Drawing.Size(792, 510)
        Me.tbpPayoff.Text = "Payoff Chart"
        Me.tbpPayoff.Name = "tbpPayoff"
        Me.tbpPayoff.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.txtID)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.txtAssociations)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.cmbAction)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.cmbPutCall)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.cmbStyle)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtDerivativeCode)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.cmbDerivativeExchange)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Size = New System.Drawing.Size(392, 196)
        Me.GroupBox4.Text = "Derivative"
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Size = New System.Drawing.Size(136, 20)
        Me.Label1.Text = "ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(152, 18)
        Me.txtID.Size = New System.Drawing.Size(232, 21)
        Me.txtID.ReadOnly = True
        Me.txtID.Name = "txtID"
        Me.txtID.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 42)
        Me.Label3.Size = New System.Drawing.Size(136, 20)
        Me.Label3.Text = "Associations:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 2
        '
        'txtAssociations
        '
        Me.txtAssociations.Location = New System.Drawing.Point(152, 42)
        Me.txtAssociations.Size = New System.Drawing.Size(232, 21)
        Me.txtAssociations.ReadOnly = True
        Me.txtAssociations.Name = "txtAssociations"
        Me.txtAssociations.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 66)
        Me.Label2.Size = New System.Drawing.Size(136, 20)
        Me.Label2.Text = "Action:  *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        '
        'cmbAction
        '
        Me.cmbAction.Location = New System.Drawing.Point(152, 66)
        Me.cmbAction.Size = New System.Drawing.Size(232, 21)
        Me.cmbAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAction.Name = "cmbAction"
        Me.cmbAction.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 90)
        Me.Label4.Size = New System.Drawing.Size(136, 20)
        Me.Label4.Text = "Put or Call:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'cmbPutCall
        '
        Me.cmbPutCall.Location = New System.Drawing.Point(152, 90)
        Me.cmbPutCall.Size = New System.Drawing.Size(232, 21)
        Me.cmbPutCall.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPutCall.Name = "cmbPutCall"
        Me.cmbPutCall.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 114)
        Me.Label15.Size = New System.Drawing.Size(136, 20)
        Me.Label15.Text = "Style:  *"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 8
        '
        'cmbStyle
        '
        Me.cmbStyle.Location = New System.Drawing.Point(152, 114)
        Me.cmbStyle.Size = New System.Drawing.Size(232, 21)
        Me.cmbStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStyle.Name = "cmbStyle"
        Me.cmbStyle.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 138)
        Me.Label6.Size = New System.Drawing.Size(136, 20)
        Me.Label6.Text = "Code:  *"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        '
        'txtDerivativeCode
        '
        Me.txtDerivativeCode.Location = New System.Drawing.Point(152, 138)
        Me.txtDerivativeCode.Size = New System.Drawing.Size(232, 21)
        Me.txtDerivativeCode.Name = "txtDerivativeCode"
        Me.txtDerivativeCode.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 162)
        Me.Label7.Size = New System.Drawing.Size(136, 20)
        Me.Label7.Text = "Exchange:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 12
        '
        'cmbDerivativeExchange
        '
        Me.cmbDerivativeExchange.Location = New System.Drawing.Point(152, 162)
        Me.cmbDerivativeExchange.Size = New System.Drawing.Size(232, 21)
        Me.cmbDerivativeExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDerivativeExchange.Name = "cmbDerivativeExchange"
        Me.cmbDerivativeExchange.TabIndex = 13
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.txtDisplayedAs)
        Me.GroupBox5.Controls.Add(Me.lblDate)
        Me.GroupBox5.Controls.Add(Me.dctDateTakenWritten)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.dctExpiryDate)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.dtxNumberOfContracts)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.dtxUnitsCoveredPerContract)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.ctxStrikePrice)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 196)
        Me.GroupBox5.Size = New System.Drawing.Size(392, 172)
        Me.GroupBox5.Text = "Contract"
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 18)
        Me.Label10.Size = New System.Drawing.Size(136, 20)
        Me.Label10.Text = "Displayed As:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 0
        '
        'txtDisplayedAs
        '
        Me.txtDisplayedAs.Location = New System.Drawing.Point(152, 18)
        Me.txtDisplayedAs.Size = New System.Drawing.Size(232, 21)
        Me.txtDisplayedAs.Name = "txtDisplayedAs"
        Me.txtDisplayedAs.TabIndex = 1
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(8, 42)
        Me.lblDate.Size = New System.Drawing.Size(136, 20)
        Me.lblDate.Text = "Date Taken: *"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDate.Name = "lblDate"
        Me.lblDate.TabIndex = 2
        '
        'dctDateTakenWritten
        '
        Me.dctDateTakenWritten.Location = New System.Drawing.Point(152, 42)
        Me.dctDateTakenWritten.Size = New System.Drawing.Size(128, 24)
        Me.dctDateTakenWritten.Name = "dctDateTakenWritten"
        Me.dctDateTakenWritten.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 68)
        Me.Label8.Size = New System.Drawing.Size(136, 20)
        Me.Label8.Text = "Expiry Date:  *"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 4
        '
        'dctExpiryDate
        '
        Me.dctExpiryDate.Location = New System.Drawing.Point(152, 68)
        Me.dctExpiryDate.Size = New System.Drawing.Size(128, 24)
        Me.dctExpiryDate.Name = "dctExpiryDate"
        Me.dctExpiryDate.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 94)
        Me.Label11.Size = New System.Drawing.Size(136, 20)
        Me.Label11.Text = "Number of Contracts:  *"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 6
        '
        'dtxNumberOfContracts
        '
        Me.dtxNumberOfContracts.Location = New System.Drawing.Point(152, 94)
        Me.dtxNumberOfContracts.Size = New System.Drawing.Size(100, 21)
        Me.dtxNumberOfContracts.DecimalPlaces = 0
        Me.dtxNumberOfContracts.EnforceDecimalPlaces = False
        Me.dtxNumberOfContracts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dtxNumberOfContracts.Name = "dtxNumberOfContracts"
        Me.dtxNumberOfContracts.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 118)
        Me.Label13.Size = New System.Drawing.Size(136, 20)
        Me.Label13.Text = "Units per Contract:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 8
        '
        'dtxUnitsCoveredPerContract
        '
        Me.dtxUnitsCoveredPerContract.Location = New System.Drawing.Point(152, 118)
        Me.dtxUnitsCoveredPerContract.Size = New System.Drawing.Size(100, 21)
        Me.dtxUnitsCoveredPerContract.DecimalPlaces = 0
        Me.dtxUnitsCoveredPerContract.EnforceDecimalPlaces = False
        Me.dtxUnitsCoveredPerContract.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dtxUnitsCoveredPerContract.Name = "dtxUnitsCoveredPerContract"
        Me.dtxUnitsCoveredPerContract.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 142)
        Me.Label5.Size = New System.Drawing.Size(136, 20)
        Me.Label5.Text = "Strike Price:  *"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        '
        'ctxStrikePrice
        '
        Me.ctxStrikePrice.Location = New System.Drawing.Point(152, 142)
        Me.ctxStrikePrice.Size = New System.Drawing.Size(100, 21)
        Me.ctxStrikePrice.DecimalPlaces = 2
        Me.ctxStrikePrice.EnforceDecimalPlaces = False
        Me.ctxStrikePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctxStrikePrice.Name = "ctxStrikePrice"
        Me.ctxStrikePrice.TabIndex = 11
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label21)
        Me.GroupBox9.Controls.Add(Me.pnlAssetAllocation)
        Me.GroupBox9.Controls.Add(Me.Label22)
        Me.GroupBox9.Controls.Add(Me.dtxAllocationTotal)
        Me.GroupBox9.Location = New System.Drawing.Point(0, 368)
        Me.GroupBox9.Size = New System.Drawing.Size(392, 142)
        Me.GroupBox9.Text = "Asset Allocation"
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 16)
        Me.Label21.Size = New System.Drawing.Size(200, 20)
        Me.Label21.Text = "Asset Allocation:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 0
        '
        'pnlAssetAllocation
        '
        Me.pnlAssetAllocation.Location = New System.Drawing.Point(8, 36)
        Me.pnlAssetAllocation.Size = New System.Drawing.Size(376, 76)
        Me.pnlAssetAllocation.AutoScroll = True
        Me.pnlAssetAllocation.Name = "pnlAssetAllocation"
        Me.pnlAssetAllocation.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(176, 116)
        Me.Label22.Size = New System.Drawing.Size(40, 20)
        Me.Label22.Text = "Total:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 2
        '
        'dtxAllocationTotal
        '
        Me.dtxAllocationTotal.Location = New System.Drawing.Point(224, 116)
        Me.dtxAllocationTotal.Size = New System.Drawing.Size(64, 21)
        Me.dtxAllocationTotal.ReadOnly = True
        Me.dtxAllocationTotal.DecimalPlaces = 2
        Me.dtxAllocationTotal.EnforceDecimalPlaces = False
        Me.dtxAllocationTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dtxAllocationTotal.Name = "dtxAllocationTotal"
        Me.dtxAllocationTotal.TabIndex = 3
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.cmbUnderlyingAssetClass)
        Me.GroupBox6.Controls.Add(Me.lblCodeShortname)
        Me.GroupBox6.Controls.Add(Me.txtUnderlyingCodeOrShortname)
        Me.GroupBox6.Controls.Add(Me.lblExchange)
        Me.GroupBox6.Controls.Add(Me.cmbUnderlyingExchange)
        Me.GroupBox6.Location = New System.Drawing.Point(400, 0)
        Me.GroupBox6.Size = New System.Drawing.Size(392, 100)
        Me.GroupBox6.Text = "Underlying"
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabIndex = 3
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 18)
        Me.Label35.Size = New System.Drawing.Size(136, 20)
        Me.Label35.Text = "Asset Class:  *"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 0
        '
        'cmbUnderlyingAssetClass
        '
        Me.cmbUnderlyingAssetClass.Location = New System.Drawing.Point(152, 18)
        Me.cmbUnderlyingAssetClass.Size = New System.Drawing.Size(232, 21)
        Me.cmbUnderlyingAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnderlyingAssetClass.Name = "cmbUnderlyingAssetClass"
        Me.cmbUnderlyingAssetClass.TabIndex = 1
        '
        'lblCodeShortname
        '
        Me.lblCodeShortname.Location = New System.Drawing.Point(8, 42)
        Me.lblCodeShortname.Size = New System.Drawing.Size(136, 20)
        Me.lblCodeShortname.Text = "Code:"
        Me.lblCodeShortname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCodeShortname.Name = "lblCodeShortname"
        Me.lblCodeShortname.TabIndex = 2
        '
        'txtUnderlyingCodeOrShortname
        '
        Me.txtUnderlyingCodeOrShortname.Location = New System.Drawing.Point(152, 42)
        Me.txtUnderlyingCodeOrShortname.Size = New System.Drawing.Size(232, 21)
        Me.txtUnderlyingCodeOrShortname.Name = "txtUnderlyingCodeOrShortname"
        Me.txtUnderlyingCodeOrShortname.TabIndex = 3
        '
        'lblExchange
        '
        Me.lblExchange.Location = New System.Drawing.Point(8, 66)
        Me.lblExchange.Size = New System.Drawing.Size(136, 20)
        Me.lblExchange.Text = "Exchange:"
        Me.lblExchange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblExchange.Name = "lblExchange"
        Me.lblExchange.TabIndex = 4
        '
        'cmbUnderlyingExchange
        '
        Me.cmbUnderlyingExchange.Location = New System.Drawing.Point(152, 66)
        Me.cmbUnderlyingExchange.Size = New System.Drawing.Size(232, 21)
        Me.cmbUnderlyingExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnderlyingExchange.Name = "cmbUnderlyingExchange"
        Me.cmbUnderlyingExchange.TabIndex = 5
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblPremium)
        Me.GroupBox7.Controls.Add(Me.ctxTotalPremium)
        Me.GroupBox7.Controls.Add(Me.lblTaxOnPremium)
        Me.GroupBox7.Controls.Add(Me.cmbTaxOnPremium)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.Controls.Add(Me.ctxTaxAmountOnPremium)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.ctxBrokerage)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.cmbTaxOnBrokerage)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.ctxTaxAmountOnBrokerage)
        Me.GroupBox7.Controls.Add(Me.lblIncome)
        Me.GroupBox7.Controls.Add(Me.aclIncome)
        Me.GroupBox7.Location = New System.Drawing.Point(400, 100)
        Me.GroupBox7.Size = New System.Drawing.Size(392, 200)
        Me.GroupBox7.Text = "Premium and Costs"
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabIndex = 4
        '
        'lblPremium
        '
        Me.lblPremium.Location = New System.Drawing.Point(8, 18)
        Me.lblPremium.Size = New System.Drawing.Size(136, 20)
        Me.lblPremium.Text = "Premium Paid: *"
        Me.lblPremium.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPremium.Name = "lblPremium"
        Me.lblPremium.TabIndex = 0
        '
        'ctxTotalPremium
        '
        Me.ctxTotalPremium.Location = New System.Drawing.Point(152, 18)
        Me.ctxTotalPremium.Size = New System.Drawing.Size(120, 21)
        Me.ctxTotalPremium.DecimalPlaces = 2
        Me.ctxTotalPremium.EnforceDecimalPlaces = False
        Me.ctxTotalPremium.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctxTotalPremium.Name = "ctxTotalPremium"
        Me.ctxTotalPremium.TabIndex = 1
        '
        'lblTaxOnPremium
        '
        Me.lblTaxOnPremium.Location = New System.Drawing.Point(8, 42)
        Me.lblTaxOnPremium.Size = New System.Drawing.Size(136, 20)
        Me.lblTaxOnPremium.Text = "Tax On Premium:"
        Me.lblTaxOnPremium.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTaxOnPremium.Name = "lblTaxOnPremium"
        Me.lblTaxOnPremium.TabIndex = 2
        '
        'cmbTaxOnPremium
        '
        Me.cmbTaxOnPremium.Location = New System.Drawing.Point(152, 42)
        Me.cmbTaxOnPremium.Size = New System.Drawing.Size(232, 21)
        Me.cmbTaxOnPremium.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxOnPremium.Name = "cmbTaxOnPremium"
        Me.cmbTaxOnPremium.TabIndex = 3
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 66)
        Me.Label39.Size = New System.Drawing.Size(136, 20)
        Me.Label39.Text = "Tax Amount on Premium:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 4
        '
        'ctxTaxAmountOnPremium
        '
        Me.ctxTaxAmountOnPremium.Location = New System.Drawing.Point(152, 66)
        Me.ctxTaxAmountOnPremium.Size = New System.Drawing.Size(120, 21)
        Me.ctxTaxAmountOnPremium.DecimalPlaces = 2
        Me.ctxTaxAmountOnPremium.EnforceDecimalPlaces = False
        Me.ctxTaxAmountOnPremium.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctxTaxAmountOnPremium.Name = "ctxTaxAmountOnPremium"
        Me.ctxTaxAmountOnPremium.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 90)
        Me.Label16.Size = New System.Drawing.Size(136, 20)
        Me.Label16.Text = "Brokerage:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 6
        '
        'ctxBrokerage
        '
        Me.ctxBrokerage.Location = New System.Drawing.Point(152, 90)
        Me.ctxBrokerage.Size = New System.Drawing.Size(120, 21)
        Me.ctxBrokerage.DecimalPlaces = 2
        Me.ctxBrokerage.EnforceDecimalPlaces = False
        Me.ctxBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctxBrokerage.Name = "ctxBrokerage"
        Me.ctxBrokerage.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 114)
        Me.Label17.Size = New System.Drawing.Size(136, 20)
        Me.Label17.Text = "Tax On Brokerage:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 8
        '
        'cmbTaxOnBrokerage
        '
        Me.cmbTaxOnBrokerage.Location = New System.Drawing.Point(152, 114)
        Me.cmbTaxOnBrokerage.Size = New System.Drawing.Size(232, 21)
        Me.cmbTaxOnBrokerage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxOnBrokerage.Name = "cmbTaxOnBrokerage"
        Me.cmbTaxOnBrokerage.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 138)
        Me.Label18.Size = New System.Drawing.Size(136, 20)
        Me.Label18.Text = "Tax Paid on Brokerage:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 10
        '
        'ctxTaxAmountOnBrokerage
        '
        Me.ctxTaxAmountOnBrokerage.Location = New System.Drawing.Point(152, 138)
        Me.ctxTaxAmountOnBrokerage.Size = New System.Drawing.Size(120, 21)
        Me.ctxTaxAmountOnBrokerage.DecimalPlaces = 2
        Me.ctxTaxAmountOnBrokerage.EnforceDecimalPlaces = False
        Me.ctxTaxAmountOnBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctxTaxAmountOnBrokerage.Name = "ctxTaxAmountOnBrokerage"
        Me.ctxTaxAmountOnBrokerage.TabIndex = 11
        '
        'lblIncome
        '
        Me.lblIncome.Location = New System.Drawing.Point(8, 164)
        Me.lblIncome.Size = New System.Drawing.Size(136, 20)
        Me.lblIncome.Text = "Income Account:  *"
        Me.lblIncome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIncome.Name = "lblIncome"
        Me.lblIncome.TabIndex = 12
        '
        'aclIncome
        '
        Me.aclIncome.Location = New System.Drawing.Point(152, 162)
        Me.aclIncome.Size = New System.Drawing.Size(232, 24)
        Me.aclIncome.Account = Nothing
        Me.aclIncome.AccountNumber = ""
        Me.aclIncome.Filter = AccountPickerFilter.Income
        Me.aclIncome.Name = "aclIncome"
        Me.aclIncome.TabIndex = 13
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.cmbTransactionToGenerate)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.cmbBankAccountToUse)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.ctxMarketValue)
        Me.GroupBox8.Location = New System.Drawing.Point(400, 300)
        Me.GroupBox8.Size = New System.Drawing.Size(392, 100)
        Me.GroupBox8.Text = "Accounting"
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 18)
        Me.Label19.Size = New System.Drawing.Size(136, 20)
        Me.Label19.Text = "Transaction to Generate:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 0
        '
        'cmbTransactionToGenerate
        '
        Me.cmbTransactionToGenerate.Location = New System.Drawing.Point(152, 18)
        Me.cmbTransactionToGenerate.Size = New System.Drawing.Size(232, 21)
        Me.cmbTransactionToGenerate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransactionToGenerate.Name = "cmbTransactionToGenerate"
        Me.cmbTransactionToGenerate.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 42)
        Me.Label20.Size = New System.Drawing.Size(136, 20)
        Me.Label20.Text = "Bank Account:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 2
        '
        'cmbBankAccountToUse
        '
        Me.cmbBankAccountToUse.Location = New System.Drawing.Point(152, 42)
        Me.cmbBankAccountToUse.Size = New System.Drawing.Size(232, 21)
        Me.cmbBankAccountToUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankAccountToUse.Name = "cmbBankAccountToUse"
        Me.cmbBankAccountToUse.TabIndex = 3
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(8, 66)
        Me.Label42.Size = New System.Drawing.Size(136, 20)
        Me.Label42.Text = "Market Value per Contract:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 4
        '
        'ctxMarketValue
        '
        Me.ctxMarketValue.Location = New System.Drawing.Point(152, 66)
        Me.ctxMarketValue.Size = New System.Drawing.Size(120, 21)
        Me.ctxMarketValue.DecimalPlaces = 2
        Me.ctxMarketValue.EnforceDecimalPlaces = False
        Me.ctxMarketValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctxMarketValue.Name = "ctxMarketValue"
        Me.ctxMarketValue.TabIndex = 5
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label41)
        Me.GroupBox19.Controls.Add(Me.txtRevalHistory)
        Me.GroupBox19.Location = New System.Drawing.Point(400, 400)
        Me.GroupBox19.Size = New System.Drawing.Size(392, 110)
        Me.GroupBox19.Text = "Revaluations"
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabIndex = 6
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(8, 16)
        Me.Label41.Size = New System.Drawing.Size(200, 20)
        Me.Label41.Text = "Revaluation History"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 0
        '
        'txtRevalHistory
        '
        Me.txtRevalHistory.Location = New System.Drawing.Point(8, 36)
        Me.txtRevalHistory.Size = New System.Drawing.Size(376, 66)
        Me.txtRevalHistory.Multiline = True
        Me.txtRevalHistory.ReadOnly = True
        Me.txtRevalHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRevalHistory.Name = "txtRevalHistory"
        Me.txtRevalHistory.TabIndex = 1
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.pnlOwnership)
        Me.GroupBox11.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox11.Size = New System.Drawing.Size(392, 170)
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 12)
        Me.Label28.Size = New System.Drawing.Size(200, 20)
        Me.Label28.Text = "Ownership Records:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 0
        '
        'pnlOwnership
        '
        Me.pnlOwnership.Location = New System.Drawing.Point(8, 34)
        Me.pnlOwnership.Size = New System.Drawing.Size(376, 128)
        Me.pnlOwnership.AutoScroll = True
        Me.pnlOwnership.Name = "pnlOwnership"
        Me.pnlOwnership.TabIndex = 1
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label31)
        Me.GroupBox12.Controls.Add(Me.pnlOwnershipTable)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me.dtxOwnershipTableTotal)
        Me.GroupBox12.Location = New System.Drawing.Point(0, 170)
        Me.GroupBox12.Size = New System.Drawing.Size(392, 200)
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 12)
        Me.Label31.Size = New System.Drawing.Size(200, 20)
        Me.Label31.Text = "Ownership Table:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 0
        '
        'pnlOwnershipTable
        '
        Me.pnlOwnershipTable.Location = New System.Drawing.Point(8, 34)
        Me.pnlOwnershipTable.Size = New System.Drawing.Size(376, 132)
        Me.pnlOwnershipTable.AutoScroll = True
        Me.pnlOwnershipTable.Name = "pnlOwnershipTable"
        Me.pnlOwnershipTable.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(104, 172)
        Me.Label23.Size = New System.Drawing.Size(96, 20)
        Me.Label23.Text = "Total Assigned:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 2
        '
        'dtxOwnershipTableTotal
        '
        Me.dtxOwnershipTableTotal.Location = New System.Drawing.Point(208, 172)
        Me.dtxOwnershipTableTotal.Size = New System.Drawing.Size(100, 21)
        Me.dtxOwnershipTableTotal.ReadOnly = True
        Me.dtxOwnershipTableTotal.DecimalPlaces = 2
        Me.dtxOwnershipTableTotal.EnforceDecimalPlaces = False
        Me.dtxOwnershipTableTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dtxOwnershipTableTotal.Name = "dtxOwnershipTableTotal"
        Me.dtxOwnershipTableTotal.TabIndex = 3
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label36)
        Me.GroupBox16.Controls.Add(Me.txtSettlement)
        Me.GroupBox16.Location = New System.Drawing.Point(0, 370)
        Me.GroupBox16.Size = New System.Drawing.Size(392, 140)
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabIndex = 2
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 12)
        Me.Label36.Size = New System.Drawing.Size(200, 20)
        Me.Label36.Text = "Settlement Details:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 0
        '
        'txtSettlement
        '
        Me.txtSettlement.Location = New System.Drawing.Point(8, 34)
        Me.txtSettlement.Size = New System.Drawing.Size(376, 98)
        Me.txtSettlement.Multiline = True
        Me.txtSettlement.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSettlement.Name = "txtSettlement"
        Me.txtSettlement.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label26)
        Me.GroupBox13.Controls.Add(Me.lblUserDefInfo)
        Me.GroupBox13.Controls.Add(Me.pnlUserDefined)
        Me.GroupBox13.Location = New System.Drawing.Point(400, 0)
        Me.GroupBox13.Size = New System.Drawing.Size(392, 200)
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 12)
        Me.Label26.Size = New System.Drawing.Size(200, 20)
        Me.Label26.Text = "User Defined Values:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 0
        '
        'lblUserDefInfo
        '
        Me.lblUserDefInfo.Location = New System.Drawing.Point(8, 34)
        Me.lblUserDefInfo.Size = New System.Drawing.Size(376, 20)
        Me.lblUserDefInfo.Visible = False
        Me.lblUserDefInfo.Name = "lblUserDefInfo"
        Me.lblUserDefInfo.TabIndex = 1
        '
        'pnlUserDefined
        '
        Me.pnlUserDefined.Location = New System.Drawing.Point(8, 56)
        Me.pnlUserDefined.Size = New System.Drawing.Size(376, 136)
        Me.pnlUserDefined.AutoScroll = True
        Me.pnlUserDefined.Name = "pnlUserDefined"
        Me.pnlUserDefined.TabIndex = 2
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label25)
        Me.GroupBox10.Controls.Add(Me.bclFundManager)
        Me.GroupBox10.Controls.Add(Me.Label34)
        Me.GroupBox10.Controls.Add(Me.bclBroker)
        Me.GroupBox10.Controls.Add(Me.Label33)
        Me.GroupBox10.Controls.Add(Me.bclAdvisor)
        Me.GroupBox10.Location = New System.Drawing.Point(400, 200)
        Me.GroupBox10.Size = New System.Drawing.Size(392, 100)
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabIndex = 4
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 16)
        Me.Label25.Size = New System.Drawing.Size(88, 20)
        Me.Label25.Text = "Fund Manager:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 0
        '
        'bclFundManager
        '
        Me.bclFundManager.Location = New System.Drawing.Point(96, 16)
        Me.bclFundManager.Size = New System.Drawing.Size(280, 24)
        Me.bclFundManager.Card = Nothing
        Me.bclFundManager.Name = "bclFundManager"
        Me.bclFundManager.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(8, 42)
        Me.Label34.Size = New System.Drawing.Size(88, 20)
        Me.Label34.Text = "Broker:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 2
        '
        'bclBroker
        '
        Me.bclBroker.Location = New System.Drawing.Point(96, 42)
        Me.bclBroker.Size = New System.Drawing.Size(280, 24)
        Me.bclBroker.Card = Nothing
        Me.bclBroker.Name = "bclBroker"
        Me.bclBroker.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 68)
        Me.Label33.Size = New System.Drawing.Size(88, 20)
        Me.Label33.Text = "Advisor:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 4
        '
        'bclAdvisor
        '
        Me.bclAdvisor.Location = New System.Drawing.Point(96, 68)
        Me.bclAdvisor.Size = New System.Drawing.Size(280, 24)
        Me.bclAdvisor.Card = Nothing
        Me.bclAdvisor.Name = "bclAdvisor"
        Me.bclAdvisor.TabIndex = 5
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label27)
        Me.GroupBox14.Controls.Add(Me.ctrAttachments)
        Me.GroupBox14.Location = New System.Drawing.Point(400, 300)
        Me.GroupBox14.Size = New System.Drawing.Size(392, 130)
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 12)
        Me.Label27.Size = New System.Drawing.Size(200, 20)
        Me.Label27.Text = "Attachments:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 0
        '
        'ctrAttachments
        '
        Me.ctrAttachments.Location = New System.Drawing.Point(8, 34)
        Me.ctrAttachments.Size = New System.Drawing.Size(376, 88)
        Me.ctrAttachments.Name = "ctrAttachments"
        Me.ctrAttachments.TabIndex = 1
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label30)
        Me.GroupBox15.Controls.Add(Me.Label32)
        Me.GroupBox15.Location = New System.Drawing.Point(400, 430)
        Me.GroupBox15.Size = New System.Drawing.Size(392, 80)
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Visible = False
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 12)
        Me.Label30.Size = New System.Drawing.Size(88, 20)
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 36)
        Me.Label32.Size = New System.Drawing.Size(88, 20)
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 1
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label12)
        Me.GroupBox17.Controls.Add(Me.cmbChartAction)
        Me.GroupBox17.Controls.Add(Me.Label9)
        Me.GroupBox17.Controls.Add(Me.cmbChartPutCall)
        Me.GroupBox17.Controls.Add(Me.lblGraphPremium)
        Me.GroupBox17.Controls.Add(Me.ctxChartPremium)
        Me.GroupBox17.Controls.Add(Me.Label24)
        Me.GroupBox17.Controls.Add(Me.ctxChartStrikePrice)
        Me.GroupBox17.Controls.Add(Me.Label29)
        Me.GroupBox17.Controls.Add(Me.txtChartSeriesName)
        Me.GroupBox17.Controls.Add(Me.btnDrawNew)
        Me.GroupBox17.Controls.Add(Me.btnAddToExisting)
        Me.GroupBox17.Controls.Add(Me.btnClearGraph)
        Me.GroupBox17.Controls.Add(Me.btnRemoveLastAdded)
        Me.GroupBox17.Controls.Add(Me.btnNetEffect)
        Me.GroupBox17.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox17.Size = New System.Drawing.Size(792, 96)
        Me.GroupBox17.Text = "Pay-off line"
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 18)
        Me.Label12.Size = New System.Drawing.Size(60, 20)
        Me.Label12.Text = "Action:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 0
        '
        'cmbChartAction
        '
        Me.cmbChartAction.Location = New System.Drawing.Point(72, 18)
        Me.cmbChartAction.Size = New System.Drawing.Size(120, 21)
        Me.cmbChartAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChartAction.Name = "cmbChartAction"
        Me.cmbChartAction.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 44)
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.Text = "Type:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 2
        '
        'cmbChartPutCall
        '
        Me.cmbChartPutCall.Location = New System.Drawing.Point(72, 44)
        Me.cmbChartPutCall.Size = New System.Drawing.Size(120, 21)
        Me.cmbChartPutCall.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChartPutCall.Name = "cmbChartPutCall"
        Me.cmbChartPutCall.TabIndex = 3
        '
        'lblGraphPremium
        '
        Me.lblGraphPremium.Location = New System.Drawing.Point(200, 18)
        Me.lblGraphPremium.Size = New System.Drawing.Size(150, 20)
        Me.lblGraphPremium.Text = "Premium per Unit:"
        Me.lblGraphPremium.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGraphPremium.Name = "lblGraphPremium"
        Me.lblGraphPremium.TabIndex = 4
        '
        'ctxChartPremium
        '
        Me.ctxChartPremium.Location = New System.Drawing.Point(352, 18)
        Me.ctxChartPremium.Size = New System.Drawing.Size(100, 21)
        Me.ctxChartPremium.DecimalPlaces = 2
        Me.ctxChartPremium.EnforceDecimalPlaces = False
        Me.ctxChartPremium.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctxChartPremium.Name = "ctxChartPremium"
        Me.ctxChartPremium.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(200, 44)
        Me.Label24.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Text = "Strike Price:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 6
        '
        'ctxChartStrikePrice
        '
        Me.ctxChartStrikePrice.Location = New System.Drawing.Point(352, 44)
        Me.ctxChartStrikePrice.Size = New System.Drawing.Size(100, 21)
        Me.ctxChartStrikePrice.DecimalPlaces = 2
        Me.ctxChartStrikePrice.EnforceDecimalPlaces = False
        Me.ctxChartStrikePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctxChartStrikePrice.Name = "ctxChartStrikePrice"
        Me.ctxChartStrikePrice.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(460, 18)
        Me.Label29.Size = New System.Drawing.Size(64, 20)
        Me.Label29.Text = "Line Name:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 8
        '
        'txtChartSeriesName
        '
        Me.txtChartSeriesName.Location = New System.Drawing.Point(524, 18)
        Me.txtChartSeriesName.Size = New System.Drawing.Size(124, 21)
        Me.txtChartSeriesName.Name = "txtChartSeriesName"
        Me.txtChartSeriesName.TabIndex = 9
        '
        'btnDrawNew
        '
        Me.btnDrawNew.Location = New System.Drawing.Point(656, 14)
        Me.btnDrawNew.Size = New System.Drawing.Size(128, 25)
        Me.btnDrawNew.Text = "Draw New"
        Me.btnDrawNew.Name = "btnDrawNew"
        Me.btnDrawNew.TabIndex = 10
        '
        'btnAddToExisting
        '
        Me.btnAddToExisting.Location = New System.Drawing.Point(656, 40)
        Me.btnAddToExisting.Size = New System.Drawing.Size(128, 25)
        Me.btnAddToExisting.Text = "Add to Existing"
        Me.btnAddToExisting.Name = "btnAddToExisting"
        Me.btnAddToExisting.TabIndex = 11
        '
        'btnClearGraph
        '
        Me.btnClearGraph.Location = New System.Drawing.Point(656, 66)
        Me.btnClearGraph.Size = New System.Drawing.Size(128, 25)
        Me.btnClearGraph.Text = "Clear Graph"
        Me.btnClearGraph.Name = "btnClearGraph"
        Me.btnClearGraph.TabIndex = 12
        '
        'btnRemoveLastAdded
        '
        Me.btnRemoveLastAdded.Location = New System.Drawing.Point(520, 66)
        Me.btnRemoveLastAdded.Size = New System.Drawing.Size(128, 25)
        Me.btnRemoveLastAdded.Text = "Remove Last Added"
        Me.btnRemoveLastAdded.Visible = False
        Me.btnRemoveLastAdded.Name = "btnRemoveLastAdded"
        Me.btnRemoveLastAdded.TabIndex = 13
        '
        'btnNetEffect
        '
        Me.btnNetEffect.Location = New System.Drawing.Point(384, 66)
        Me.btnNetEffect.Size = New System.Drawing.Size(128, 25)
        Me.btnNetEffect.Text = "Net Effect"
        Me.btnNetEffect.Visible = False
        Me.btnNetEffect.Name = "btnNetEffect"
        Me.btnNetEffect.TabIndex = 14
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label40)
        Me.GroupBox18.Controls.Add(Me.nudXMin)
        Me.GroupBox18.Controls.Add(Me.Label38)
        Me.GroupBox18.Controls.Add(Me.nudXMax)
        Me.GroupBox18.Controls.Add(Me.Label37)
        Me.GroupBox18.Controls.Add(Me.nudYMin)
        Me.GroupBox18.Controls.Add(Me.lblYMax)
        Me.GroupBox18.Controls.Add(Me.nudYMax)
        Me.GroupBox18.Location = New System.Drawing.Point(0, 96)
        Me.GroupBox18.Size = New System.Drawing.Size(792, 44)
        Me.GroupBox18.Text = "Axes"
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(8, 16)
        Me.Label40.Size = New System.Drawing.Size(44, 20)
        Me.Label40.Text = "X min:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 0
        '
        'nudXMin
        '
        Me.nudXMin.Location = New System.Drawing.Point(56, 16)
        Me.nudXMin.Size = New System.Drawing.Size(120, 21)
        Me.nudXMin.DecimalPlaces = 2
        Me.nudXMin.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudXMin.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudXMin.Name = "nudXMin"
        Me.nudXMin.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(200, 16)
        Me.Label38.Size = New System.Drawing.Size(44, 20)
        Me.Label38.Text = "X max:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 2
        '
        'nudXMax
        '
        Me.nudXMax.Location = New System.Drawing.Point(248, 16)
        Me.nudXMax.Size = New System.Drawing.Size(120, 21)
        Me.nudXMax.DecimalPlaces = 2
        Me.nudXMax.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudXMax.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudXMax.Name = "nudXMax"
        Me.nudXMax.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(392, 16)
        Me.Label37.Size = New System.Drawing.Size(44, 20)
        Me.Label37.Text = "Y min:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 4
        '
        'nudYMin
        '
        Me.nudYMin.Location = New System.Drawing.Point(440, 16)
        Me.nudYMin.Size = New System.Drawing.Size(120, 21)
        Me.nudYMin.DecimalPlaces = 2
        Me.nudYMin.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudYMin.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudYMin.Name = "nudYMin"
        Me.nudYMin.TabIndex = 5
        '
        'lblYMax
        '
        Me.lblYMax.Location = New System.Drawing.Point(584, 16)
        Me.lblYMax.Size = New System.Drawing.Size(44, 20)
        Me.lblYMax.Text = "Y max:"
        Me.lblYMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYMax.Name = "lblYMax"
        Me.lblYMax.TabIndex = 6
        '
        'nudYMax
        '
        Me.nudYMax.Location = New System.Drawing.Point(632, 16)
        Me.nudYMax.Size = New System.Drawing.Size(120, 21)
        Me.nudYMax.DecimalPlaces = 2
        Me.nudYMax.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudYMax.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudYMax.Name = "nudYMax"
        Me.nudYMax.TabIndex = 7
        '
        'grpDiagram
        '
        Me.grpDiagram.Controls.Add(Me.chart1)
        Me.grpDiagram.Location = New System.Drawing.Point(0, 140)
        Me.grpDiagram.Size = New System.Drawing.Size(792, 370)
        Me.grpDiagram.TabStop = False
        Me.grpDiagram.Name = "grpDiagram"
        Me.grpDiagram.TabIndex = 2
        '
        'chart1
        '
        Me.chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chart1.AxisX.Title.Text = "Price of the underlying"
        Me.chart1.AxisY.Title.Text = "Loss / Profit"
        Me.chart1.Visible = False
        Me.chart1.Name = "chart1"
        Me.chart1.TabIndex = 0
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmAddManageFinancialDerivative
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.tbcMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmAddManageFinancialDerivative"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add / Manage Financial Assets - Derivatives"
        CType(Me.chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudXMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudXMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudYMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudYMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDiagram.ResumeLayout(False)
        Me.grpDiagram.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tbpPayoff.ResumeLayout(False)
        Me.tbpPayoff.PerformLayout()
        Me.tbpAdditional.ResumeLayout(False)
        Me.tbpAdditional.PerformLayout()
        Me.tbpMain.ResumeLayout(False)
        Me.tbpMain.PerformLayout()
        Me.tbcMain.ResumeLayout(False)
        Me.tbcMain.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
