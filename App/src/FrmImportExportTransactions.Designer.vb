<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportExportTransactions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportExportTransactions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkAddBusinessCard = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.pnlAssetAllocation = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbBaseCurrency = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbDefaultRule = New System.Windows.Forms.ComboBox
        Me.AclDistributionReinvest = New AccountLine
        Me.cboAssetClass = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.AclDividendReinvest = New AccountLine
        Me.cboExchange = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.AclDistribution = New AccountLine
        Me.cboBankAccount = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.aclIncome = New AccountLine
        Me.lblDefRule = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ChkBackUp = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DtgvGrid = New System.Windows.Forms.DataGridView
        Me.TxtFile = New System.Windows.Forms.TextBox
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnImport = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.opFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DtgvGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(754, 70)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Import Asset History"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ChkAddBusinessCard)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.ChkBackUp)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.DtgvGrid)
        Me.GroupBox2.Controls.Add(Me.TxtFile)
        Me.GroupBox2.Controls.Add(Me.BtnBrowse)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 61)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(754, 461)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'ChkAddBusinessCard
        '
        Me.ChkAddBusinessCard.AutoSize = True
        Me.ChkAddBusinessCard.Checked = True
        Me.ChkAddBusinessCard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAddBusinessCard.Location = New System.Drawing.Point(388, 414)
        Me.ChkAddBusinessCard.Name = "ChkAddBusinessCard"
        Me.ChkAddBusinessCard.Size = New System.Drawing.Size(226, 17)
        Me.ChkAddBusinessCard.TabIndex = 6
        Me.ChkAddBusinessCard.Text = "Add Business Card for non existing stocks"
        Me.ChkAddBusinessCard.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.pnlAssetAllocation)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.txtTotal)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Location = New System.Drawing.Point(388, 199)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(358, 209)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Asset Allocation:"
        '
        'pnlAssetAllocation
        '
        Me.pnlAssetAllocation.AutoScroll = True
        Me.pnlAssetAllocation.Location = New System.Drawing.Point(8, 20)
        Me.pnlAssetAllocation.Name = "pnlAssetAllocation"
        Me.pnlAssetAllocation.Size = New System.Drawing.Size(344, 154)
        Me.pnlAssetAllocation.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(48, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 23)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Total:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(264, 180)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(56, 21)
        Me.txtTotal.TabIndex = 1
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(326, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 23)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "%"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbBaseCurrency)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.cmbDefaultRule)
        Me.GroupBox4.Controls.Add(Me.AclDistributionReinvest)
        Me.GroupBox4.Controls.Add(Me.cboAssetClass)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.AclDividendReinvest)
        Me.GroupBox4.Controls.Add(Me.cboExchange)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.AclDistribution)
        Me.GroupBox4.Controls.Add(Me.cboBankAccount)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.aclIncome)
        Me.GroupBox4.Controls.Add(Me.lblDefRule)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 199)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(376, 255)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Please select the following settings for the Import:"
        '
        'cmbBaseCurrency
        '
        Me.cmbBaseCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaseCurrency.FormattingEnabled = True
        Me.cmbBaseCurrency.Location = New System.Drawing.Point(143, 225)
        Me.cmbBaseCurrency.Name = "cmbBaseCurrency"
        Me.cmbBaseCurrency.Size = New System.Drawing.Size(178, 21)
        Me.cmbBaseCurrency.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 222)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 24)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Currency of Data file:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDefaultRule
        '
        Me.cmbDefaultRule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultRule.FormattingEnabled = True
        Me.cmbDefaultRule.Location = New System.Drawing.Point(143, 99)
        Me.cmbDefaultRule.Name = "cmbDefaultRule"
        Me.cmbDefaultRule.Size = New System.Drawing.Size(178, 21)
        Me.cmbDefaultRule.TabIndex = 3
        '
        'AclDistributionReinvest
        '
        Me.AclDistributionReinvest.Account = Nothing
        Me.AclDistributionReinvest.AccountNumber = ""
        Me.AclDistributionReinvest.Filter = AccountPickerFilter.Income
        Me.AclDistributionReinvest.Location = New System.Drawing.Point(143, 200)
        Me.AclDistributionReinvest.Name = "AclDistributionReinvest"
        Me.AclDistributionReinvest.Size = New System.Drawing.Size(231, 24)
        Me.AclDistributionReinvest.TabIndex = 7
        Me.AclDistributionReinvest.ToolTip_Browse = ""
        Me.AclDistributionReinvest.ToolTip_TextBox = ""
        '
        'cboAssetClass
        '
        Me.cboAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssetClass.FormattingEnabled = True
        Me.cboAssetClass.Location = New System.Drawing.Point(143, 21)
        Me.cboAssetClass.Name = "cboAssetClass"
        Me.cboAssetClass.Size = New System.Drawing.Size(178, 21)
        Me.cboAssetClass.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(136, 24)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Distribution Reinvestment:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Asset Class:"
        '
        'AclDividendReinvest
        '
        Me.AclDividendReinvest.Account = Nothing
        Me.AclDividendReinvest.AccountNumber = ""
        Me.AclDividendReinvest.Filter = AccountPickerFilter.Income
        Me.AclDividendReinvest.Location = New System.Drawing.Point(143, 175)
        Me.AclDividendReinvest.Name = "AclDividendReinvest"
        Me.AclDividendReinvest.Size = New System.Drawing.Size(231, 24)
        Me.AclDividendReinvest.TabIndex = 6
        Me.AclDividendReinvest.ToolTip_Browse = ""
        Me.AclDividendReinvest.ToolTip_TextBox = ""
        '
        'cboExchange
        '
        Me.cboExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExchange.FormattingEnabled = True
        Me.cboExchange.Location = New System.Drawing.Point(143, 47)
        Me.cboExchange.Name = "cboExchange"
        Me.cboExchange.Size = New System.Drawing.Size(178, 21)
        Me.cboExchange.Sorted = True
        Me.cboExchange.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 171)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 24)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Dividend Reinvestment:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Exchange:"
        '
        'AclDistribution
        '
        Me.AclDistribution.Account = Nothing
        Me.AclDistribution.AccountNumber = ""
        Me.AclDistribution.Filter = AccountPickerFilter.Income
        Me.AclDistribution.Location = New System.Drawing.Point(143, 150)
        Me.AclDistribution.Name = "AclDistribution"
        Me.AclDistribution.Size = New System.Drawing.Size(231, 24)
        Me.AclDistribution.TabIndex = 5
        Me.AclDistribution.ToolTip_Browse = ""
        Me.AclDistribution.ToolTip_TextBox = ""
        '
        'cboBankAccount
        '
        Me.cboBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankAccount.FormattingEnabled = True
        Me.cboBankAccount.Location = New System.Drawing.Point(143, 73)
        Me.cboBankAccount.Name = "cboBankAccount"
        Me.cboBankAccount.Size = New System.Drawing.Size(178, 21)
        Me.cboBankAccount.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 146)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 24)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Distribution:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Bank Account:"
        '
        'aclIncome
        '
        Me.aclIncome.Account = Nothing
        Me.aclIncome.AccountNumber = ""
        Me.aclIncome.Filter = AccountPickerFilter.Income
        Me.aclIncome.Location = New System.Drawing.Point(143, 125)
        Me.aclIncome.Name = "aclIncome"
        Me.aclIncome.Size = New System.Drawing.Size(231, 24)
        Me.aclIncome.TabIndex = 4
        Me.aclIncome.ToolTip_Browse = ""
        Me.aclIncome.ToolTip_TextBox = ""
        '
        'lblDefRule
        '
        Me.lblDefRule.Location = New System.Drawing.Point(8, 96)
        Me.lblDefRule.Name = "lblDefRule"
        Me.lblDefRule.Size = New System.Drawing.Size(85, 24)
        Me.lblDefRule.TabIndex = 21
        Me.lblDefRule.Text = "Default Rule:"
        Me.lblDefRule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 24)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Dividend:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkBackUp
        '
        Me.ChkBackUp.AutoSize = True
        Me.ChkBackUp.Checked = True
        Me.ChkBackUp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBackUp.Location = New System.Drawing.Point(388, 432)
        Me.ChkBackUp.Name = "ChkBackUp"
        Me.ChkBackUp.Size = New System.Drawing.Size(274, 17)
        Me.ChkBackUp.TabIndex = 4
        Me.ChkBackUp.Text = "Backup Entity before Import (Highly Recommended)"
        Me.ChkBackUp.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Please select the data file:"
        '
        'DtgvGrid
        '
        Me.DtgvGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtgvGrid.Location = New System.Drawing.Point(14, 51)
        Me.DtgvGrid.Name = "DtgvGrid"
        Me.DtgvGrid.ReadOnly = True
        Me.DtgvGrid.Size = New System.Drawing.Size(732, 143)
        Me.DtgvGrid.TabIndex = 1
        '
        'TxtFile
        '
        Me.TxtFile.Location = New System.Drawing.Point(148, 20)
        Me.TxtFile.Name = "TxtFile"
        Me.TxtFile.ReadOnly = True
        Me.TxtFile.Size = New System.Drawing.Size(517, 21)
        Me.TxtFile.TabIndex = 1
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Image = My.Resources.Resources.Folder_1
        Me.BtnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBrowse.Location = New System.Drawing.Point(671, 17)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(75, 25)
        Me.BtnBrowse.TabIndex = 0
        Me.BtnBrowse.Text = "       Browse"
        Me.BtnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnImport)
        Me.GroupBox3.Controls.Add(Me.BtnCancel)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 523)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(754, 45)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'BtnImport
        '
        Me.BtnImport.Image = My.Resources.Resources.Folder_1_Up
        Me.BtnImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnImport.Location = New System.Drawing.Point(482, 15)
        Me.BtnImport.Name = "BtnImport"
        Me.BtnImport.Size = New System.Drawing.Size(128, 25)
        Me.BtnImport.TabIndex = 0
        Me.BtnImport.Text = "Import"
        Me.BtnImport.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Image = My.Resources.Resources.Logout
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Location = New System.Drawing.Point(616, 15)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(128, 25)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "Exit"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'opFileDialog
        '
        Me.opFileDialog.FileName = "OpenFileDialog1"
        '
        'FrmImportExportTransactions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 574)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmImportExportTransactions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Asset History"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DtgvGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFile As System.Windows.Forms.TextBox
    Friend WithEvents DtgvGrid As System.Windows.Forms.DataGridView
    Friend WithEvents opFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cboAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboExchange As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlAssetAllocation As System.Windows.Forms.Panel
    Friend WithEvents BtnImport As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbDefaultRule As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefRule As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents aclIncome As AccountLine
    Friend WithEvents ChkBackUp As System.Windows.Forms.CheckBox
    Friend WithEvents AclDistributionReinvest As AccountLine
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents AclDividendReinvest As AccountLine
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents AclDistribution As AccountLine
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAddBusinessCard As System.Windows.Forms.CheckBox
    Friend WithEvents cmbBaseCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
