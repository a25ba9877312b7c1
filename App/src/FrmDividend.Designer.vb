<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDividend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDividend))
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkShowCalculator = New System.Windows.Forms.LinkLabel
        Me.lnkAddMoreTaxCreditLines = New System.Windows.Forms.LinkLabel
        Me.lnkAddMoreComponents = New System.Windows.Forms.LinkLabel
        Me.pnlTaxCredits = New System.Windows.Forms.Panel
        Me.pnlDistributionComponents = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblHeading = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblDividendAmount = New System.Windows.Forms.Label
        Me.lblTopHeading = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblNoDetailAccount = New System.Windows.Forms.Label
        Me.aclDetailsLaterAccount = New AccountLine
        Me.cbxAmountReceived = New CurrencyBox
        Me.lblNoDetailAmount = New System.Windows.Forms.Label
        Me.chkDetailsLater = New System.Windows.Forms.CheckBox
        Me.lblInfoLabel = New System.Windows.Forms.Label
        Me.lnkDefaults = New System.Windows.Forms.LinkLabel
        Me.cmbAssetClass = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.aclDefaultIncome = New AccountLine
        Me.cmbAsset = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbxTotalIncome = New CurrencyBox
        Me.cbxTotalRebates = New CurrencyBox
        Me.cbxTotalCashReceived = New CurrencyBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblDefaultIncome = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lnkFXCalc = New System.Windows.Forms.LinkLabel
        Me.btnProcess = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(742, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Amount"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(489, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Income account"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(249, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Tax deferred"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(62, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Name"
        '
        'lnkShowCalculator
        '
        Me.lnkShowCalculator.AutoSize = True
        Me.lnkShowCalculator.Location = New System.Drawing.Point(570, 255)
        Me.lnkShowCalculator.Name = "lnkShowCalculator"
        Me.lnkShowCalculator.Size = New System.Drawing.Size(165, 13)
        Me.lnkShowCalculator.TabIndex = 6
        Me.lnkShowCalculator.TabStop = True
        Me.lnkShowCalculator.Text = "Show imputation credit calculator"
        Me.ToolTip1.SetToolTip(Me.lnkShowCalculator, "Click here to show the imputation credit calculator")
        '
        'lnkAddMoreTaxCreditLines
        '
        Me.lnkAddMoreTaxCreditLines.AutoSize = True
        Me.lnkAddMoreTaxCreditLines.Location = New System.Drawing.Point(751, 255)
        Me.lnkAddMoreTaxCreditLines.Name = "lnkAddMoreTaxCreditLines"
        Me.lnkAddMoreTaxCreditLines.Size = New System.Drawing.Size(77, 13)
        Me.lnkAddMoreTaxCreditLines.TabIndex = 7
        Me.lnkAddMoreTaxCreditLines.TabStop = True
        Me.lnkAddMoreTaxCreditLines.Text = "Add more lines"
        Me.ToolTip1.SetToolTip(Me.lnkAddMoreTaxCreditLines, "Click here to add more rebate lines")
        '
        'lnkAddMoreComponents
        '
        Me.lnkAddMoreComponents.AutoSize = True
        Me.lnkAddMoreComponents.Location = New System.Drawing.Point(749, 66)
        Me.lnkAddMoreComponents.Name = "lnkAddMoreComponents"
        Me.lnkAddMoreComponents.Size = New System.Drawing.Size(77, 13)
        Me.lnkAddMoreComponents.TabIndex = 4
        Me.lnkAddMoreComponents.TabStop = True
        Me.lnkAddMoreComponents.Text = "Add more lines"
        Me.ToolTip1.SetToolTip(Me.lnkAddMoreComponents, "Click here to add more component lines")
        '
        'pnlTaxCredits
        '
        Me.pnlTaxCredits.AutoScroll = True
        Me.pnlTaxCredits.Location = New System.Drawing.Point(2, 290)
        Me.pnlTaxCredits.Name = "pnlTaxCredits"
        Me.pnlTaxCredits.Size = New System.Drawing.Size(838, 113)
        Me.pnlTaxCredits.TabIndex = 8
        '
        'pnlDistributionComponents
        '
        Me.pnlDistributionComponents.AutoScroll = True
        Me.pnlDistributionComponents.Location = New System.Drawing.Point(2, 99)
        Me.pnlDistributionComponents.Name = "pnlDistributionComponents"
        Me.pnlDistributionComponents.Size = New System.Drawing.Size(838, 140)
        Me.pnlDistributionComponents.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 255)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(388, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Tax Credits, Imputation and Franking Credits, Withholding Tax Paid"
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(6, 69)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(130, 13)
        Me.lblHeading.TabIndex = 16
        Me.lblHeading.Text = "Dividend Components"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(742, 274)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Amount"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(489, 274)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Income account"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(62, 274)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(239, 274)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Liability to reduce"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblDividendAmount)
        Me.GroupBox1.Controls.Add(Me.lblTopHeading)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(844, 70)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'lblDividendAmount
        '
        Me.lblDividendAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDividendAmount.Location = New System.Drawing.Point(530, 30)
        Me.lblDividendAmount.Name = "lblDividendAmount"
        Me.lblDividendAmount.Size = New System.Drawing.Size(296, 20)
        Me.lblDividendAmount.TabIndex = 1
        Me.lblDividendAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTopHeading
        '
        Me.lblTopHeading.AutoSize = True
        Me.lblTopHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopHeading.Location = New System.Drawing.Point(16, 30)
        Me.lblTopHeading.Name = "lblTopHeading"
        Me.lblTopHeading.Size = New System.Drawing.Size(78, 20)
        Me.lblTopHeading.TabIndex = 0
        Me.lblTopHeading.Text = "Dividend"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblNoDetailAccount)
        Me.GroupBox2.Controls.Add(Me.aclDetailsLaterAccount)
        Me.GroupBox2.Controls.Add(Me.cbxAmountReceived)
        Me.GroupBox2.Controls.Add(Me.lblNoDetailAmount)
        Me.GroupBox2.Controls.Add(Me.chkDetailsLater)
        Me.GroupBox2.Controls.Add(Me.lblInfoLabel)
        Me.GroupBox2.Controls.Add(Me.lnkDefaults)
        Me.GroupBox2.Controls.Add(Me.cmbAssetClass)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.aclDefaultIncome)
        Me.GroupBox2.Controls.Add(Me.cmbAsset)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.cbxTotalIncome)
        Me.GroupBox2.Controls.Add(Me.cbxTotalRebates)
        Me.GroupBox2.Controls.Add(Me.cbxTotalCashReceived)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblHeading)
        Me.GroupBox2.Controls.Add(Me.lnkShowCalculator)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.lnkAddMoreTaxCreditLines)
        Me.GroupBox2.Controls.Add(Me.pnlDistributionComponents)
        Me.GroupBox2.Controls.Add(Me.lnkAddMoreComponents)
        Me.GroupBox2.Controls.Add(Me.pnlTaxCredits)
        Me.GroupBox2.Controls.Add(Me.lblDefaultIncome)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(844, 502)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'lblNoDetailAccount
        '
        Me.lblNoDetailAccount.AutoSize = True
        Me.lblNoDetailAccount.Location = New System.Drawing.Point(14, 473)
        Me.lblNoDetailAccount.Name = "lblNoDetailAccount"
        Me.lblNoDetailAccount.Size = New System.Drawing.Size(120, 13)
        Me.lblNoDetailAccount.TabIndex = 47
        Me.lblNoDetailAccount.Text = "Income account to use:"
        Me.lblNoDetailAccount.Visible = False
        '
        'aclDetailsLaterAccount
        '
        Me.aclDetailsLaterAccount.Account = Nothing
        Me.aclDetailsLaterAccount.AccountNumber = ""
        Me.aclDetailsLaterAccount.Filter = AccountPickerFilter.Income
        Me.aclDetailsLaterAccount.Location = New System.Drawing.Point(192, 465)
        Me.aclDetailsLaterAccount.Name = "aclDetailsLaterAccount"
        Me.aclDetailsLaterAccount.Size = New System.Drawing.Size(202, 24)
        Me.aclDetailsLaterAccount.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.aclDetailsLaterAccount, "Select an income account to apply to the components and rebates below")
        Me.aclDetailsLaterAccount.ToolTip_Browse = "Select an income account to apply to the components and rebates below"
        Me.aclDetailsLaterAccount.ToolTip_TextBox = "Select an income account to apply to the components and rebates below"
        Me.aclDetailsLaterAccount.Visible = False
        '
        'cbxAmountReceived
        '
        Me.cbxAmountReceived.DecimalPlaces = 2
        Me.cbxAmountReceived.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAmountReceived.EnforceDecimalPlaces = False
        Me.cbxAmountReceived.Location = New System.Drawing.Point(192, 441)
        Me.cbxAmountReceived.Name = "cbxAmountReceived"
        Me.cbxAmountReceived.Size = New System.Drawing.Size(100, 21)
        Me.cbxAmountReceived.TabIndex = 45
        Me.cbxAmountReceived.Text = "$ 0.00"
        Me.cbxAmountReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxAmountReceived, "If you did not receive full details of components, enter the amount received here" & _
                ".")
        Me.cbxAmountReceived.Visible = False
        '
        'lblNoDetailAmount
        '
        Me.lblNoDetailAmount.AutoSize = True
        Me.lblNoDetailAmount.Location = New System.Drawing.Point(13, 449)
        Me.lblNoDetailAmount.Name = "lblNoDetailAmount"
        Me.lblNoDetailAmount.Size = New System.Drawing.Size(92, 13)
        Me.lblNoDetailAmount.TabIndex = 44
        Me.lblNoDetailAmount.Text = "Amount received:"
        Me.lblNoDetailAmount.Visible = False
        '
        'chkDetailsLater
        '
        Me.chkDetailsLater.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDetailsLater.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDetailsLater.Location = New System.Drawing.Point(11, 423)
        Me.chkDetailsLater.Name = "chkDetailsLater"
        Me.chkDetailsLater.Size = New System.Drawing.Size(195, 17)
        Me.chkDetailsLater.TabIndex = 43
        Me.chkDetailsLater.Text = "Enter full dividend details later"
        Me.ToolTip1.SetToolTip(Me.chkDetailsLater, "Tick this box if you did not receive full details of the dividend components and " & _
                "would like to enter them later")
        Me.chkDetailsLater.UseVisualStyleBackColor = True
        '
        'lblInfoLabel
        '
        Me.lblInfoLabel.Location = New System.Drawing.Point(236, 15)
        Me.lblInfoLabel.Name = "lblInfoLabel"
        Me.lblInfoLabel.Size = New System.Drawing.Size(591, 23)
        Me.lblInfoLabel.TabIndex = 2
        '
        'lnkDefaults
        '
        Me.lnkDefaults.AutoSize = True
        Me.lnkDefaults.Location = New System.Drawing.Point(212, 41)
        Me.lnkDefaults.Name = "lnkDefaults"
        Me.lnkDefaults.Size = New System.Drawing.Size(91, 13)
        Me.lnkDefaults.TabIndex = 2
        Me.lnkDefaults.TabStop = True
        Me.lnkDefaults.Text = "Load default lines"
        Me.ToolTip1.SetToolTip(Me.lnkDefaults, "Click here to load the default lines for this type of receipt")
        '
        'cmbAssetClass
        '
        Me.cmbAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetClass.FormattingEnabled = True
        Me.cmbAssetClass.Location = New System.Drawing.Point(85, 13)
        Me.cmbAssetClass.Name = "cmbAssetClass"
        Me.cmbAssetClass.Size = New System.Drawing.Size(121, 21)
        Me.cmbAssetClass.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbAssetClass, "Please select an asset class from this list")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Select Class:"
        '
        'aclDefaultIncome
        '
        Me.aclDefaultIncome.Account = Nothing
        Me.aclDefaultIncome.AccountNumber = ""
        Me.aclDefaultIncome.Filter = AccountPickerFilter.Income
        Me.aclDefaultIncome.Location = New System.Drawing.Point(450, 38)
        Me.aclDefaultIncome.Name = "aclDefaultIncome"
        Me.aclDefaultIncome.Size = New System.Drawing.Size(290, 24)
        Me.aclDefaultIncome.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.aclDefaultIncome, "Select an income account to apply to the components and tax credits below")
        Me.aclDefaultIncome.ToolTip_Browse = "Select an income account to apply to the components and tax credits below"
        Me.aclDefaultIncome.ToolTip_TextBox = "Select an income account to apply to the components and tax credits below"
        '
        'cmbAsset
        '
        Me.cmbAsset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsset.FormattingEnabled = True
        Me.cmbAsset.Location = New System.Drawing.Point(85, 35)
        Me.cmbAsset.Name = "cmbAsset"
        Me.cmbAsset.Size = New System.Drawing.Size(121, 21)
        Me.cmbAsset.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbAsset, "Please select the asset which earned this income")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Select Asset:"
        '
        'cbxTotalIncome
        '
        Me.cbxTotalIncome.DecimalPlaces = 2
        Me.cbxTotalIncome.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalIncome.EnforceDecimalPlaces = False
        Me.cbxTotalIncome.Location = New System.Drawing.Point(696, 473)
        Me.cbxTotalIncome.Name = "cbxTotalIncome"
        Me.cbxTotalIncome.ReadOnly = True
        Me.cbxTotalIncome.Size = New System.Drawing.Size(121, 21)
        Me.cbxTotalIncome.TabIndex = 11
        Me.cbxTotalIncome.Text = "$ 0.00"
        Me.cbxTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalIncome, "This field shows the total income amount from this transaction")
        '
        'cbxTotalRebates
        '
        Me.cbxTotalRebates.DecimalPlaces = 2
        Me.cbxTotalRebates.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalRebates.EnforceDecimalPlaces = False
        Me.cbxTotalRebates.Location = New System.Drawing.Point(696, 446)
        Me.cbxTotalRebates.Name = "cbxTotalRebates"
        Me.cbxTotalRebates.ReadOnly = True
        Me.cbxTotalRebates.Size = New System.Drawing.Size(121, 21)
        Me.cbxTotalRebates.TabIndex = 10
        Me.cbxTotalRebates.Text = "$ 0.00"
        Me.cbxTotalRebates.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalRebates, "This field shows the total amount of tax credits and other rebates received")
        '
        'cbxTotalCashReceived
        '
        Me.cbxTotalCashReceived.DecimalPlaces = 2
        Me.cbxTotalCashReceived.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalCashReceived.EnforceDecimalPlaces = False
        Me.cbxTotalCashReceived.Location = New System.Drawing.Point(696, 420)
        Me.cbxTotalCashReceived.Name = "cbxTotalCashReceived"
        Me.cbxTotalCashReceived.ReadOnly = True
        Me.cbxTotalCashReceived.Size = New System.Drawing.Size(121, 21)
        Me.cbxTotalCashReceived.TabIndex = 9
        Me.cbxTotalCashReceived.Text = "$ 0.00"
        Me.cbxTotalCashReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalCashReceived, "This field shows the total amount of cash that will be debited to the selected ban" & _
                "k account")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(527, 454)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(157, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Total Rebates and Tax Credits:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(527, 427)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Total Cash Received:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(527, 480)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Total Income:"
        '
        'lblDefaultIncome
        '
        Me.lblDefaultIncome.AutoSize = True
        Me.lblDefaultIncome.Location = New System.Drawing.Point(331, 41)
        Me.lblDefaultIncome.Name = "lblDefaultIncome"
        Me.lblDefaultIncome.Size = New System.Drawing.Size(123, 13)
        Me.lblDefaultIncome.TabIndex = 40
        Me.lblDefaultIncome.Text = "Default income account:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lnkFXCalc)
        Me.GroupBox3.Controls.Add(Me.btnProcess)
        Me.GroupBox3.Controls.Add(Me.btnExit)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 569)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(844, 62)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'lnkFXCalc
        '
        Me.lnkFXCalc.AutoSize = True
        Me.lnkFXCalc.Location = New System.Drawing.Point(17, 25)
        Me.lnkFXCalc.Name = "lnkFXCalc"
        Me.lnkFXCalc.Size = New System.Drawing.Size(144, 13)
        Me.lnkFXCalc.TabIndex = 2
        Me.lnkFXCalc.TabStop = True
        Me.lnkFXCalc.Text = "Foreign Exchange Calculator"
        '
        'btnProcess
        '
        Me.btnProcess.Image = My.Resources.Resources.Process
        Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcess.Location = New System.Drawing.Point(642, 19)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(89, 25)
        Me.btnProcess.TabIndex = 0
        Me.btnProcess.Text = "    Process"
        Me.ToolTip1.SetToolTip(Me.btnProcess, "Click here to proceed with processing")
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Image = My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(742, 19)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit without processing")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmDividend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 636)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmDividend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dividend"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkShowCalculator As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddMoreTaxCreditLines As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddMoreComponents As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlTaxCredits As System.Windows.Forms.Panel
    Friend WithEvents pnlDistributionComponents As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTopHeading As System.Windows.Forms.Label
    Friend WithEvents cbxTotalIncome As CurrencyBox
    Friend WithEvents cbxTotalRebates As CurrencyBox
    Friend WithEvents cbxTotalCashReceived As CurrencyBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cmbAsset As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents aclDefaultIncome As AccountLine
    Friend WithEvents lblDefaultIncome As System.Windows.Forms.Label
    Friend WithEvents cmbAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lnkDefaults As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFXCalc As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDividendAmount As System.Windows.Forms.Label
    Friend WithEvents cbxAmountReceived As CurrencyBox
    Friend WithEvents lblNoDetailAmount As System.Windows.Forms.Label
    Friend WithEvents chkDetailsLater As System.Windows.Forms.CheckBox
    Friend WithEvents lblNoDetailAccount As System.Windows.Forms.Label
    Friend WithEvents aclDetailsLaterAccount As AccountLine
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents lblInfoLabel As System.Windows.Forms.Label
End Class
