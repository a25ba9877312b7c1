<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExportTransactions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExportTransactions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnExport = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtFile = New System.Windows.Forms.TextBox
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.FlbDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkDistributionReinvestments = New System.Windows.Forms.CheckBox
        Me.ChkDividendReinvestments = New System.Windows.Forms.CheckBox
        Me.ChkDistributions = New System.Windows.Forms.CheckBox
        Me.ChkDividends = New System.Windows.Forms.CheckBox
        Me.ChkSales = New System.Windows.Forms.CheckBox
        Me.ChkPurchases = New System.Windows.Forms.CheckBox
        Me.CmbAssets = New System.Windows.Forms.ComboBox
        Me.CmbAssetClass = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DctTo = New DateControl
        Me.DctFrom = New DateControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(754, 70)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Export Transactions"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnExport)
        Me.GroupBox3.Controls.Add(Me.BtnCancel)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 410)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(754, 45)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'BtnExport
        '
        Me.BtnExport.Image = Global.My.Resources.Resources.Folder_1_Down
        Me.BtnExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnExport.Location = New System.Drawing.Point(482, 15)
        Me.BtnExport.Name = "BtnExport"
        Me.BtnExport.Size = New System.Drawing.Size(128, 25)
        Me.BtnExport.TabIndex = 0
        Me.BtnExport.Text = "Export"
        Me.BtnExport.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Image = Global.My.Resources.Resources.Logout
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Location = New System.Drawing.Point(616, 15)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(128, 25)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "Exit"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Please select the location for the export:"
        '
        'TxtFile
        '
        Me.TxtFile.Location = New System.Drawing.Point(5, 100)
        Me.TxtFile.Name = "TxtFile"
        Me.TxtFile.ReadOnly = True
        Me.TxtFile.Size = New System.Drawing.Size(671, 21)
        Me.TxtFile.TabIndex = 10
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Image = Global.My.Resources.Resources.Folder_1
        Me.BtnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBrowse.Location = New System.Drawing.Point(682, 97)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(75, 25)
        Me.BtnBrowse.TabIndex = 0
        Me.BtnBrowse.Text = "       Browse"
        Me.BtnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ChkDistributionReinvestments)
        Me.GroupBox2.Controls.Add(Me.ChkDividendReinvestments)
        Me.GroupBox2.Controls.Add(Me.ChkDistributions)
        Me.GroupBox2.Controls.Add(Me.ChkDividends)
        Me.GroupBox2.Controls.Add(Me.ChkSales)
        Me.GroupBox2.Controls.Add(Me.ChkPurchases)
        Me.GroupBox2.Controls.Add(Me.CmbAssets)
        Me.GroupBox2.Controls.Add(Me.CmbAssetClass)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.DctTo)
        Me.GroupBox2.Controls.Add(Me.DctFrom)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 127)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(754, 277)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Export Options"
        '
        'ChkDistributionReinvestments
        '
        Me.ChkDistributionReinvestments.AutoSize = True
        Me.ChkDistributionReinvestments.Checked = True
        Me.ChkDistributionReinvestments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDistributionReinvestments.Location = New System.Drawing.Point(91, 247)
        Me.ChkDistributionReinvestments.Name = "ChkDistributionReinvestments"
        Me.ChkDistributionReinvestments.Size = New System.Drawing.Size(192, 17)
        Me.ChkDistributionReinvestments.TabIndex = 9
        Me.ChkDistributionReinvestments.Text = "Include Distribution Reinvestments"
        Me.ChkDistributionReinvestments.UseVisualStyleBackColor = True
        '
        'ChkDividendReinvestments
        '
        Me.ChkDividendReinvestments.AutoSize = True
        Me.ChkDividendReinvestments.Checked = True
        Me.ChkDividendReinvestments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDividendReinvestments.Location = New System.Drawing.Point(91, 224)
        Me.ChkDividendReinvestments.Name = "ChkDividendReinvestments"
        Me.ChkDividendReinvestments.Size = New System.Drawing.Size(179, 17)
        Me.ChkDividendReinvestments.TabIndex = 8
        Me.ChkDividendReinvestments.Text = "Include Dividend Reinvestments"
        Me.ChkDividendReinvestments.UseVisualStyleBackColor = True
        '
        'ChkDistributions
        '
        Me.ChkDistributions.AutoSize = True
        Me.ChkDistributions.Checked = True
        Me.ChkDistributions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDistributions.Location = New System.Drawing.Point(91, 201)
        Me.ChkDistributions.Name = "ChkDistributions"
        Me.ChkDistributions.Size = New System.Drawing.Size(123, 17)
        Me.ChkDistributions.TabIndex = 7
        Me.ChkDistributions.Text = "Include Distributions"
        Me.ChkDistributions.UseVisualStyleBackColor = True
        '
        'ChkDividends
        '
        Me.ChkDividends.AutoSize = True
        Me.ChkDividends.Checked = True
        Me.ChkDividends.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDividends.Location = New System.Drawing.Point(91, 178)
        Me.ChkDividends.Name = "ChkDividends"
        Me.ChkDividends.Size = New System.Drawing.Size(110, 17)
        Me.ChkDividends.TabIndex = 6
        Me.ChkDividends.Text = "Include Dividends"
        Me.ChkDividends.UseVisualStyleBackColor = True
        '
        'ChkSales
        '
        Me.ChkSales.AutoSize = True
        Me.ChkSales.Checked = True
        Me.ChkSales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSales.Location = New System.Drawing.Point(91, 155)
        Me.ChkSales.Name = "ChkSales"
        Me.ChkSales.Size = New System.Drawing.Size(119, 17)
        Me.ChkSales.TabIndex = 5
        Me.ChkSales.Text = "Include Asset Sales"
        Me.ChkSales.UseVisualStyleBackColor = True
        '
        'ChkPurchases
        '
        Me.ChkPurchases.AutoSize = True
        Me.ChkPurchases.Checked = True
        Me.ChkPurchases.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPurchases.Location = New System.Drawing.Point(91, 132)
        Me.ChkPurchases.Name = "ChkPurchases"
        Me.ChkPurchases.Size = New System.Drawing.Size(143, 17)
        Me.ChkPurchases.TabIndex = 4
        Me.ChkPurchases.Text = "Include Asset Purchases"
        Me.ChkPurchases.UseVisualStyleBackColor = True
        '
        'CmbAssets
        '
        Me.CmbAssets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAssets.Enabled = False
        Me.CmbAssets.FormattingEnabled = True
        Me.CmbAssets.Location = New System.Drawing.Point(91, 98)
        Me.CmbAssets.Name = "CmbAssets"
        Me.CmbAssets.Size = New System.Drawing.Size(165, 21)
        Me.CmbAssets.TabIndex = 3
        '
        'CmbAssetClass
        '
        Me.CmbAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAssetClass.FormattingEnabled = True
        Me.CmbAssetClass.Location = New System.Drawing.Point(91, 72)
        Me.CmbAssetClass.Name = "CmbAssetClass"
        Me.CmbAssetClass.Size = New System.Drawing.Size(165, 21)
        Me.CmbAssetClass.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Assets:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Asset Class:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(212, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "To:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(217, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Please enter the date range for the export:"
        '
        'DctTo
        '
        Me.DctTo.DateValue = New Date(CType(0, Long))
        Me.DctTo.Location = New System.Drawing.Point(241, 47)
        Me.DctTo.Name = "DctTo"
        Me.DctTo.ReadOnly = False
        Me.DctTo.SeparatorCharacter = "/"
        Me.DctTo.Size = New System.Drawing.Size(128, 24)
        Me.DctTo.TabIndex = 1
        Me.DctTo.ToolTipText = ""
        '
        'DctFrom
        '
        Me.DctFrom.DateValue = New Date(CType(0, Long))
        Me.DctFrom.Location = New System.Drawing.Point(91, 47)
        Me.DctFrom.Name = "DctFrom"
        Me.DctFrom.ReadOnly = False
        Me.DctFrom.SeparatorCharacter = "/"
        Me.DctFrom.Size = New System.Drawing.Size(128, 24)
        Me.DctFrom.TabIndex = 0
        Me.DctFrom.ToolTipText = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "From:"
        '
        'FrmExportTransactions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 461)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TxtFile)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmExportTransactions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Transactions"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExport As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFile As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents FlbDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DctFrom As DateControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DctTo As DateControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ChkPurchases As System.Windows.Forms.CheckBox
    Friend WithEvents CmbAssets As System.Windows.Forms.ComboBox
    Friend WithEvents CmbAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents ChkDistributionReinvestments As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDividendReinvestments As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDistributions As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDividends As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSales As System.Windows.Forms.CheckBox
End Class
