<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTechAnalysisDefaultSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTechAnalysisDefaultSettings))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkUseAdjustedClosingPrice = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.decRelativeStartDaysBefore = New DecimalTextBox
        Me.lblExampleDate = New System.Windows.Forms.Label
        Me.cmbEndDate = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.radRelativeDates = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.dteAbsoluteEndDate = New DateControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.radAbsoluteDates = New System.Windows.Forms.RadioButton
        Me.dteAbsoluteStartDate = New DateControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.cmbExchange = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbLegendBoxLocation = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lnkSample = New System.Windows.Forms.LinkLabel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.radNoShowLegendsAndTools = New System.Windows.Forms.RadioButton
        Me.radYesShowLegendAndTools = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.radNoShowLegendBox = New System.Windows.Forms.RadioButton
        Me.radYesShowLegendBox = New System.Windows.Forms.RadioButton
        Me.cmbStartingCompacting = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbShowPricesAs = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbChartPalette = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(542, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(303, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Technical Analysis - Default Settings"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkUseAdjustedClosingPrice)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.decRelativeStartDaysBefore)
        Me.GroupBox2.Controls.Add(Me.lblExampleDate)
        Me.GroupBox2.Controls.Add(Me.cmbEndDate)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.radRelativeDates)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.dteAbsoluteEndDate)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.radAbsoluteDates)
        Me.GroupBox2.Controls.Add(Me.dteAbsoluteStartDate)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtCode)
        Me.GroupBox2.Controls.Add(Me.cmbExchange)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(254, 342)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'chkUseAdjustedClosingPrice
        '
        Me.chkUseAdjustedClosingPrice.AutoSize = True
        Me.chkUseAdjustedClosingPrice.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseAdjustedClosingPrice.Checked = True
        Me.chkUseAdjustedClosingPrice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseAdjustedClosingPrice.Location = New System.Drawing.Point(10, 319)
        Me.chkUseAdjustedClosingPrice.Name = "chkUseAdjustedClosingPrice"
        Me.chkUseAdjustedClosingPrice.Size = New System.Drawing.Size(150, 17)
        Me.chkUseAdjustedClosingPrice.TabIndex = 20
        Me.chkUseAdjustedClosingPrice.Text = "Use adjusted closing price"
        Me.chkUseAdjustedClosingPrice.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Data Settings"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(128, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "days before end date."
        '
        'decRelativeStartDaysBefore
        '
        Me.decRelativeStartDaysBefore.DecimalPlaces = 0
        Me.decRelativeStartDaysBefore.EnforceDecimalPlaces = False
        Me.decRelativeStartDaysBefore.Location = New System.Drawing.Point(88, 227)
        Me.decRelativeStartDaysBefore.Name = "decRelativeStartDaysBefore"
        Me.decRelativeStartDaysBefore.Size = New System.Drawing.Size(34, 20)
        Me.decRelativeStartDaysBefore.TabIndex = 17
        Me.decRelativeStartDaysBefore.Text = "365"
        Me.decRelativeStartDaysBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblExampleDate
        '
        Me.lblExampleDate.AutoSize = True
        Me.lblExampleDate.Location = New System.Drawing.Point(32, 281)
        Me.lblExampleDate.Name = "lblExampleDate"
        Me.lblExampleDate.Size = New System.Drawing.Size(50, 13)
        Me.lblExampleDate.TabIndex = 16
        Me.lblExampleDate.Text = "Example:"
        '
        'cmbEndDate
        '
        Me.cmbEndDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEndDate.FormattingEnabled = True
        Me.cmbEndDate.Location = New System.Drawing.Point(88, 252)
        Me.cmbEndDate.Name = "cmbEndDate"
        Me.cmbEndDate.Size = New System.Drawing.Size(121, 21)
        Me.cmbEndDate.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 255)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "End date:"
        '
        'radRelativeDates
        '
        Me.radRelativeDates.AutoSize = True
        Me.radRelativeDates.Checked = True
        Me.radRelativeDates.Location = New System.Drawing.Point(10, 202)
        Me.radRelativeDates.Name = "radRelativeDates"
        Me.radRelativeDates.Size = New System.Drawing.Size(159, 17)
        Me.radRelativeDates.TabIndex = 12
        Me.radRelativeDates.TabStop = True
        Me.radRelativeDates.Text = "Relative value of date range"
        Me.radRelativeDates.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(32, 230)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Start date:"
        '
        'dteAbsoluteEndDate
        '
        Me.dteAbsoluteEndDate.DateValue = New Date(0)
        Me.dteAbsoluteEndDate.Location = New System.Drawing.Point(88, 168)
        Me.dteAbsoluteEndDate.Name = "dteAbsoluteEndDate"
        Me.dteAbsoluteEndDate.ReadOnly = False
        Me.dteAbsoluteEndDate.SeparatorCharacter = "/"
        Me.dteAbsoluteEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dteAbsoluteEndDate.TabIndex = 9
        Me.dteAbsoluteEndDate.ToolTipText = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "End date:"
        '
        'radAbsoluteDates
        '
        Me.radAbsoluteDates.AutoSize = True
        Me.radAbsoluteDates.Location = New System.Drawing.Point(10, 120)
        Me.radAbsoluteDates.Name = "radAbsoluteDates"
        Me.radAbsoluteDates.Size = New System.Drawing.Size(161, 17)
        Me.radAbsoluteDates.TabIndex = 7
        Me.radAbsoluteDates.Text = "Absolute value of date range"
        Me.radAbsoluteDates.UseVisualStyleBackColor = True
        '
        'dteAbsoluteStartDate
        '
        Me.dteAbsoluteStartDate.DateValue = New Date(0)
        Me.dteAbsoluteStartDate.Location = New System.Drawing.Point(88, 143)
        Me.dteAbsoluteStartDate.Name = "dteAbsoluteStartDate"
        Me.dteAbsoluteStartDate.ReadOnly = False
        Me.dteAbsoluteStartDate.SeparatorCharacter = "/"
        Me.dteAbsoluteStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dteAbsoluteStartDate.TabIndex = 6
        Me.dteAbsoluteStartDate.ToolTipText = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Start date:"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(88, 65)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(100, 20)
        Me.txtCode.TabIndex = 4
        '
        'cmbExchange
        '
        Me.cmbExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExchange.DropDownWidth = 190
        Me.cmbExchange.FormattingEnabled = True
        Me.cmbExchange.Location = New System.Drawing.Point(88, 38)
        Me.cmbExchange.Name = "cmbExchange"
        Me.cmbExchange.Size = New System.Drawing.Size(121, 21)
        Me.cmbExchange.Sorted = True
        Me.cmbExchange.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Exhange:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Code:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnSave)
        Me.GroupBox3.Controls.Add(Me.btnExit)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 414)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(542, 64)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Process
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(309, 23)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 25)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(417, 23)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(84, 25)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbLegendBoxLocation)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.lnkSample)
        Me.GroupBox4.Controls.Add(Me.Panel2)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.cmbStartingCompacting)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.cmbShowPricesAs)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.cmbChartPalette)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(272, 66)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(282, 342)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'cmbLegendBoxLocation
        '
        Me.cmbLegendBoxLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLegendBoxLocation.FormattingEnabled = True
        Me.cmbLegendBoxLocation.Location = New System.Drawing.Point(91, 175)
        Me.cmbLegendBoxLocation.Name = "cmbLegendBoxLocation"
        Me.cmbLegendBoxLocation.Size = New System.Drawing.Size(151, 21)
        Me.cmbLegendBoxLocation.TabIndex = 39
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 178)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Location:"
        '
        'lnkSample
        '
        Me.lnkSample.AutoSize = True
        Me.lnkSample.Location = New System.Drawing.Point(247, 41)
        Me.lnkSample.Name = "lnkSample"
        Me.lnkSample.Size = New System.Drawing.Size(19, 13)
        Me.lnkSample.TabIndex = 37
        Me.lnkSample.TabStop = True
        Me.lnkSample.Text = " ? "
        Me.ToolTip1.SetToolTip(Me.lnkSample, "Click here to view a sample chart with the selected palette")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radNoShowLegendsAndTools)
        Me.Panel2.Controls.Add(Me.radYesShowLegendAndTools)
        Me.Panel2.Location = New System.Drawing.Point(65, 234)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 27)
        Me.Panel2.TabIndex = 36
        '
        'radNoShowLegendsAndTools
        '
        Me.radNoShowLegendsAndTools.AutoSize = True
        Me.radNoShowLegendsAndTools.Location = New System.Drawing.Point(93, 3)
        Me.radNoShowLegendsAndTools.Name = "radNoShowLegendsAndTools"
        Me.radNoShowLegendsAndTools.Size = New System.Drawing.Size(39, 17)
        Me.radNoShowLegendsAndTools.TabIndex = 30
        Me.radNoShowLegendsAndTools.Text = "No"
        Me.radNoShowLegendsAndTools.UseVisualStyleBackColor = True
        '
        'radYesShowLegendAndTools
        '
        Me.radYesShowLegendAndTools.AutoSize = True
        Me.radYesShowLegendAndTools.Checked = True
        Me.radYesShowLegendAndTools.Location = New System.Drawing.Point(26, 3)
        Me.radYesShowLegendAndTools.Name = "radYesShowLegendAndTools"
        Me.radYesShowLegendAndTools.Size = New System.Drawing.Size(43, 17)
        Me.radYesShowLegendAndTools.TabIndex = 29
        Me.radYesShowLegendAndTools.TabStop = True
        Me.radYesShowLegendAndTools.Text = "Yes"
        Me.radYesShowLegendAndTools.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radNoShowLegendBox)
        Me.Panel1.Controls.Add(Me.radYesShowLegendBox)
        Me.Panel1.Location = New System.Drawing.Point(65, 147)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 22)
        Me.Panel1.TabIndex = 35
        '
        'radNoShowLegendBox
        '
        Me.radNoShowLegendBox.AutoSize = True
        Me.radNoShowLegendBox.Location = New System.Drawing.Point(93, 3)
        Me.radNoShowLegendBox.Name = "radNoShowLegendBox"
        Me.radNoShowLegendBox.Size = New System.Drawing.Size(39, 17)
        Me.radNoShowLegendBox.TabIndex = 27
        Me.radNoShowLegendBox.Text = "No"
        Me.radNoShowLegendBox.UseVisualStyleBackColor = True
        '
        'radYesShowLegendBox
        '
        Me.radYesShowLegendBox.AutoSize = True
        Me.radYesShowLegendBox.Checked = True
        Me.radYesShowLegendBox.Location = New System.Drawing.Point(26, 3)
        Me.radYesShowLegendBox.Name = "radYesShowLegendBox"
        Me.radYesShowLegendBox.Size = New System.Drawing.Size(43, 17)
        Me.radYesShowLegendBox.TabIndex = 26
        Me.radYesShowLegendBox.TabStop = True
        Me.radYesShowLegendBox.Text = "Yes"
        Me.radYesShowLegendBox.UseVisualStyleBackColor = True
        '
        'cmbStartingCompacting
        '
        Me.cmbStartingCompacting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartingCompacting.FormattingEnabled = True
        Me.cmbStartingCompacting.Location = New System.Drawing.Point(90, 92)
        Me.cmbStartingCompacting.Name = "cmbStartingCompacting"
        Me.cmbStartingCompacting.Size = New System.Drawing.Size(151, 21)
        Me.cmbStartingCompacting.TabIndex = 34
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Compacting:"
        '
        'cmbShowPricesAs
        '
        Me.cmbShowPricesAs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShowPricesAs.FormattingEnabled = True
        Me.cmbShowPricesAs.Location = New System.Drawing.Point(90, 65)
        Me.cmbShowPricesAs.Name = "cmbShowPricesAs"
        Me.cmbShowPricesAs.Size = New System.Drawing.Size(151, 21)
        Me.cmbShowPricesAs.TabIndex = 32
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 13)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Show prices as:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 216)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(163, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Show financial legend and tools?"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 131)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Show legend box?"
        '
        'cmbChartPalette
        '
        Me.cmbChartPalette.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChartPalette.FormattingEnabled = True
        Me.cmbChartPalette.Location = New System.Drawing.Point(90, 38)
        Me.cmbChartPalette.Name = "cmbChartPalette"
        Me.cmbChartPalette.Size = New System.Drawing.Size(151, 21)
        Me.cmbChartPalette.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Chart palette:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Chart Settings"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmTechAnalysisDefaultSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 485)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTechAnalysisDefaultSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Technical Analysis - Default Settings for Charts"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbExchange As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dteAbsoluteStartDate As DateControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents dteAbsoluteEndDate As DateControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radAbsoluteDates As System.Windows.Forms.RadioButton
    Friend WithEvents cmbEndDate As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents radRelativeDates As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblExampleDate As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents decRelativeStartDaysBefore As DecimalTextBox
    Friend WithEvents chkUseAdjustedClosingPrice As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbChartPalette As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbStartingCompacting As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbShowPricesAs As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents radNoShowLegendsAndTools As System.Windows.Forms.RadioButton
    Friend WithEvents radYesShowLegendAndTools As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents radNoShowLegendBox As System.Windows.Forms.RadioButton
    Friend WithEvents radYesShowLegendBox As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkSample As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbLegendBoxLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
