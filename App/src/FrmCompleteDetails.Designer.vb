<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCompleteDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCompleteDetails))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblTopHeading = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnkFXCalc = New System.Windows.Forms.LinkLabel
        Me.btnProcess = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbxTotalToAllocate = New CurrencyBox
        Me.chlItemsToInclude = New System.Windows.Forms.CheckedListBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.lnkDefaults = New System.Windows.Forms.LinkLabel
        Me.cmbAssetClass = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbAsset = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbxTotalIncome = New CurrencyBox
        Me.cbxTotalRebates = New CurrencyBox
        Me.cbxTotalCashReceived = New CurrencyBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblHeading = New System.Windows.Forms.Label
        Me.lnkShowCalculator = New System.Windows.Forms.LinkLabel
        Me.Label13 = New System.Windows.Forms.Label
        Me.lnkAddMoreTaxCreditLines = New System.Windows.Forms.LinkLabel
        Me.pnlDistributionComponents = New System.Windows.Forms.Panel
        Me.lnkAddMoreComponents = New System.Windows.Forms.LinkLabel
        Me.pnlTaxCredits = New System.Windows.Forms.Panel
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lblTopHeading)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(849, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblTopHeading
        '
        Me.lblTopHeading.AutoSize = True
        Me.lblTopHeading.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopHeading.Location = New System.Drawing.Point(19, 24)
        Me.lblTopHeading.Name = "lblTopHeading"
        Me.lblTopHeading.Size = New System.Drawing.Size(209, 19)
        Me.lblTopHeading.TabIndex = 0
        Me.lblTopHeading.Text = "Provide Dividend Details"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lnkFXCalc)
        Me.GroupBox2.Controls.Add(Me.btnProcess)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 545)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(849, 60)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'lnkFXCalc
        '
        Me.lnkFXCalc.AutoSize = True
        Me.lnkFXCalc.Location = New System.Drawing.Point(10, 28)
        Me.lnkFXCalc.Name = "lnkFXCalc"
        Me.lnkFXCalc.Size = New System.Drawing.Size(144, 13)
        Me.lnkFXCalc.TabIndex = 2
        Me.lnkFXCalc.TabStop = True
        Me.lnkFXCalc.Text = "Foreign Exchange Calculator"
        Me.ToolTip1.SetToolTip(Me.lnkFXCalc, "Click here to open the foreign exchange calculator")
        '
        'btnProcess
        '
        Me.btnProcess.Image = Global.My.Resources.Resources.Process
        Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcess.Location = New System.Drawing.Point(617, 22)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(122, 25)
        Me.btnProcess.TabIndex = 1
        Me.btnProcess.Text = "       Process Changes"
        Me.btnProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnProcess, "Click here to process the changes entered above.")
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(746, 22)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.cbxTotalToAllocate)
        Me.GroupBox3.Controls.Add(Me.chlItemsToInclude)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.lblPrompt)
        Me.GroupBox3.Controls.Add(Me.lnkDefaults)
        Me.GroupBox3.Controls.Add(Me.cmbAssetClass)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cmbAsset)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.cbxTotalIncome)
        Me.GroupBox3.Controls.Add(Me.cbxTotalRebates)
        Me.GroupBox3.Controls.Add(Me.cbxTotalCashReceived)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.lblHeading)
        Me.GroupBox3.Controls.Add(Me.lnkShowCalculator)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.lnkAddMoreTaxCreditLines)
        Me.GroupBox3.Controls.Add(Me.pnlDistributionComponents)
        Me.GroupBox3.Controls.Add(Me.lnkAddMoreComponents)
        Me.GroupBox3.Controls.Add(Me.pnlTaxCredits)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(849, 491)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(718, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Total to allocate"
        '
        'cbxTotalToAllocate
        '
        Me.cbxTotalToAllocate.DecimalPlaces = 2
        Me.cbxTotalToAllocate.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalToAllocate.EnforceDecimalPlaces = False
        Me.cbxTotalToAllocate.Location = New System.Drawing.Point(700, 112)
        Me.cbxTotalToAllocate.Name = "cbxTotalToAllocate"
        Me.cbxTotalToAllocate.ReadOnly = True
        Me.cbxTotalToAllocate.Size = New System.Drawing.Size(121, 21)
        Me.cbxTotalToAllocate.TabIndex = 50
        Me.cbxTotalToAllocate.Text = "$ 0.00"
        Me.cbxTotalToAllocate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalToAllocate, "This field shows the total amount of the items ticked in the list on the left." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please alloca" & _
                "te this amount in the fields below.")
        '
        'chlItemsToInclude
        '
        Me.chlItemsToInclude.CheckOnClick = True
        Me.chlItemsToInclude.FormattingEnabled = True
        Me.chlItemsToInclude.Location = New System.Drawing.Point(161, 65)
        Me.chlItemsToInclude.Name = "chlItemsToInclude"
        Me.chlItemsToInclude.Size = New System.Drawing.Size(467, 68)
        Me.chlItemsToInclude.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.chlItemsToInclude, "This list shows the dividends or distributions which have been recorded without f" & _
                "ull details." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please select the dividends or distributions to complete.")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(0, 13)
        Me.Label17.TabIndex = 48
        '
        'lblPrompt
        '
        Me.lblPrompt.AutoSize = True
        Me.lblPrompt.Location = New System.Drawing.Point(10, 67)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(137, 13)
        Me.lblPrompt.TabIndex = 45
        Me.lblPrompt.Text = "Select dividends to include:"
        '
        'lnkDefaults
        '
        Me.lnkDefaults.AutoSize = True
        Me.lnkDefaults.Location = New System.Drawing.Point(574, 145)
        Me.lnkDefaults.Name = "lnkDefaults"
        Me.lnkDefaults.Size = New System.Drawing.Size(91, 13)
        Me.lnkDefaults.TabIndex = 2
        Me.lnkDefaults.TabStop = True
        Me.lnkDefaults.Text = "Load default lines"
        Me.ToolTip1.SetToolTip(Me.lnkDefaults, "Click here to load default lines for this type of a receipt")
        '
        'cmbAssetClass
        '
        Me.cmbAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetClass.FormattingEnabled = True
        Me.cmbAssetClass.Location = New System.Drawing.Point(161, 16)
        Me.cmbAssetClass.Name = "cmbAssetClass"
        Me.cmbAssetClass.Size = New System.Drawing.Size(121, 21)
        Me.cmbAssetClass.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbAssetClass, "Please select the asset class containing the asset")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Select Class:"
        '
        'cmbAsset
        '
        Me.cmbAsset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsset.FormattingEnabled = True
        Me.cmbAsset.Location = New System.Drawing.Point(161, 38)
        Me.cmbAsset.Name = "cmbAsset"
        Me.cmbAsset.Size = New System.Drawing.Size(121, 21)
        Me.cmbAsset.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbAsset, "Please select the asset from this list")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 41)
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
        Me.cbxTotalIncome.Location = New System.Drawing.Point(700, 458)
        Me.cbxTotalIncome.Name = "cbxTotalIncome"
        Me.cbxTotalIncome.ReadOnly = True
        Me.cbxTotalIncome.Size = New System.Drawing.Size(121, 21)
        Me.cbxTotalIncome.TabIndex = 11
        Me.cbxTotalIncome.Text = "$ 0.00"
        Me.cbxTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalIncome, "This field shows the total amount of income received from all of the fields above")
        '
        'cbxTotalRebates
        '
        Me.cbxTotalRebates.DecimalPlaces = 2
        Me.cbxTotalRebates.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalRebates.EnforceDecimalPlaces = False
        Me.cbxTotalRebates.Location = New System.Drawing.Point(700, 431)
        Me.cbxTotalRebates.Name = "cbxTotalRebates"
        Me.cbxTotalRebates.ReadOnly = True
        Me.cbxTotalRebates.Size = New System.Drawing.Size(121, 21)
        Me.cbxTotalRebates.TabIndex = 10
        Me.cbxTotalRebates.Text = "$ 0.00"
        Me.cbxTotalRebates.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalRebates, "This field shows the total amount of tax credits from the entries above")
        '
        'cbxTotalCashReceived
        '
        Me.cbxTotalCashReceived.DecimalPlaces = 2
        Me.cbxTotalCashReceived.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalCashReceived.EnforceDecimalPlaces = False
        Me.cbxTotalCashReceived.Location = New System.Drawing.Point(700, 405)
        Me.cbxTotalCashReceived.Name = "cbxTotalCashReceived"
        Me.cbxTotalCashReceived.ReadOnly = True
        Me.cbxTotalCashReceived.Size = New System.Drawing.Size(121, 21)
        Me.cbxTotalCashReceived.TabIndex = 9
        Me.cbxTotalCashReceived.Text = "$ 0.00"
        Me.cbxTotalCashReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalCashReceived, "This field shows the total amount of cash received according to the entries above")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(531, 439)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Total Tax Credits:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(531, 412)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Total Cash Received:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(531, 465)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Total Income:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(66, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(243, 292)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Liability to reduce"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(746, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Amount"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(66, 292)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(493, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Income account"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(493, 292)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Income account"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(253, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Tax deferred"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(746, 292)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Amount"
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(10, 148)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(130, 13)
        Me.lblHeading.TabIndex = 16
        Me.lblHeading.Text = "Dividend Components"
        '
        'lnkShowCalculator
        '
        Me.lnkShowCalculator.AutoSize = True
        Me.lnkShowCalculator.Location = New System.Drawing.Point(574, 273)
        Me.lnkShowCalculator.Name = "lnkShowCalculator"
        Me.lnkShowCalculator.Size = New System.Drawing.Size(165, 13)
        Me.lnkShowCalculator.TabIndex = 6
        Me.lnkShowCalculator.TabStop = True
        Me.lnkShowCalculator.Text = "Show imputation credit calculator"
        Me.ToolTip1.SetToolTip(Me.lnkShowCalculator, "Click here to show the imputation credit calculator")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 273)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(345, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Tax, Imputation and Franking Credits, Withholding Tax Paid"
        '
        'lnkAddMoreTaxCreditLines
        '
        Me.lnkAddMoreTaxCreditLines.AutoSize = True
        Me.lnkAddMoreTaxCreditLines.Location = New System.Drawing.Point(755, 273)
        Me.lnkAddMoreTaxCreditLines.Name = "lnkAddMoreTaxCreditLines"
        Me.lnkAddMoreTaxCreditLines.Size = New System.Drawing.Size(77, 13)
        Me.lnkAddMoreTaxCreditLines.TabIndex = 7
        Me.lnkAddMoreTaxCreditLines.TabStop = True
        Me.lnkAddMoreTaxCreditLines.Text = "Add more lines"
        Me.ToolTip1.SetToolTip(Me.lnkAddMoreTaxCreditLines, "Click here to add more tax credit lines")
        '
        'pnlDistributionComponents
        '
        Me.pnlDistributionComponents.AutoScroll = True
        Me.pnlDistributionComponents.Location = New System.Drawing.Point(6, 178)
        Me.pnlDistributionComponents.Name = "pnlDistributionComponents"
        Me.pnlDistributionComponents.Size = New System.Drawing.Size(838, 84)
        Me.pnlDistributionComponents.TabIndex = 5
        '
        'lnkAddMoreComponents
        '
        Me.lnkAddMoreComponents.AutoSize = True
        Me.lnkAddMoreComponents.Location = New System.Drawing.Point(753, 145)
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
        Me.pnlTaxCredits.Location = New System.Drawing.Point(6, 308)
        Me.pnlTaxCredits.Name = "pnlTaxCredits"
        Me.pnlTaxCredits.Size = New System.Drawing.Size(838, 91)
        Me.pnlTaxCredits.TabIndex = 8
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(30, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(388, 13)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "Use this screen to specify the details dividends or distributions recorded earlie" & _
            "r."
        '
        'FrmCompleteDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(869, 609)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCompleteDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Provide Dividend Details"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTopHeading As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDefaults As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbAsset As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbxTotalIncome As CurrencyBox
    Friend WithEvents cbxTotalRebates As CurrencyBox
    Friend WithEvents cbxTotalCashReceived As CurrencyBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lnkShowCalculator As System.Windows.Forms.LinkLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lnkAddMoreTaxCreditLines As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlDistributionComponents As System.Windows.Forms.Panel
    Friend WithEvents lnkAddMoreComponents As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlTaxCredits As System.Windows.Forms.Panel
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents chlItemsToInclude As System.Windows.Forms.CheckedListBox
    Friend WithEvents cbxTotalToAllocate As CurrencyBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkFXCalc As System.Windows.Forms.LinkLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label

End Class
