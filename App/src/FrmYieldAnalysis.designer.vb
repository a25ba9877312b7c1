<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmYieldAnalysis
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
        Dim SolidBackground5 As DravoTec.WinForms.Adornments.SolidBackground = New DravoTec.WinForms.Adornments.SolidBackground
        Dim SolidBackground6 As DravoTec.WinForms.Adornments.SolidBackground = New DravoTec.WinForms.Adornments.SolidBackground
        Dim TitleDockable1 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim TitleDockable2 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmYieldAnalysis))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.radCostBase = New System.Windows.Forms.RadioButton
        Me.dclMarktetValueOn = New DateControl
        Me.radMarketValue = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.dclEndDate = New DateControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.dclStartDate = New DateControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbSecondarySelection = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbPrimarySelection = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.pnlIncomeChart = New System.Windows.Forms.Panel
        Me.chtIncome = New DravoTec.WinForms.Chart
        Me.pnlCalculationDetails = New System.Windows.Forms.Panel
        Me.tbcCharts = New System.Windows.Forms.TabControl
        Me.tbpIncome = New System.Windows.Forms.TabPage
        Me.tbpExpenses = New System.Windows.Forms.TabPage
        Me.pnlExpenseChart = New System.Windows.Forms.Panel
        Me.chtExpenses = New DravoTec.WinForms.Chart
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlIncomeChart.SuspendLayout()
        CType(Me.chtIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcCharts.SuspendLayout()
        Me.tbpIncome.SuspendLayout()
        Me.tbpExpenses.SuspendLayout()
        Me.pnlExpenseChart.SuspendLayout()
        CType(Me.chtExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Yield Analysis"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnCalculate)
        Me.GroupBox2.Controls.Add(Me.radCostBase)
        Me.GroupBox2.Controls.Add(Me.dclMarktetValueOn)
        Me.GroupBox2.Controls.Add(Me.radMarketValue)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.dclEndDate)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.dclStartDate)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cmbSecondarySelection)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cmbPrimarySelection)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 65)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnCalculate
        '
        Me.btnCalculate.Image = Global.My.Resources.Resources.PDA_1_Add
        Me.btnCalculate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculate.Location = New System.Drawing.Point(842, 35)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(100, 25)
        Me.btnCalculate.TabIndex = 12
        Me.btnCalculate.Text = "       Calculate"
        Me.btnCalculate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnCalculate, "Click here to perform the yield calculation")
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'radCostBase
        '
        Me.radCostBase.AutoSize = True
        Me.radCostBase.Checked = True
        Me.radCostBase.Location = New System.Drawing.Point(571, 39)
        Me.radCostBase.Name = "radCostBase"
        Me.radCostBase.Size = New System.Drawing.Size(73, 17)
        Me.radCostBase.TabIndex = 11
        Me.radCostBase.TabStop = True
        Me.radCostBase.Text = "Cost Base"
        Me.ToolTip1.SetToolTip(Me.radCostBase, "If you would like to perform the yield analysis based on cost base, please select" & _
                " this option")
        Me.radCostBase.UseVisualStyleBackColor = True
        '
        'dclMarktetValueOn
        '
        Me.dclMarktetValueOn.DateValue = New Date(CType(0, Long))
        Me.dclMarktetValueOn.Location = New System.Drawing.Point(687, 14)
        Me.dclMarktetValueOn.Name = "dclMarktetValueOn"
        Me.dclMarktetValueOn.ReadOnly = False
        Me.dclMarktetValueOn.SeparatorCharacter = "/"
        Me.dclMarktetValueOn.Size = New System.Drawing.Size(128, 24)
        Me.dclMarktetValueOn.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.dclMarktetValueOn, "If you have selected to perform yield analysis based on the market value, please e" & _
                "nter the desired date for valuation")
        Me.dclMarktetValueOn.ToolTipText = ""
        '
        'radMarketValue
        '
        Me.radMarketValue.AutoSize = True
        Me.radMarketValue.Location = New System.Drawing.Point(571, 16)
        Me.radMarketValue.Name = "radMarketValue"
        Me.radMarketValue.Size = New System.Drawing.Size(106, 17)
        Me.radMarketValue.TabIndex = 9
        Me.radMarketValue.Text = "Market value on:"
        Me.ToolTip1.SetToolTip(Me.radMarketValue, "If you would like to perform the yield analysis based on market value, please sel" & _
                "ect this option")
        Me.radMarketValue.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(528, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Using:"
        '
        'dclEndDate
        '
        Me.dclEndDate.DateValue = New Date(CType(0, Long))
        Me.dclEndDate.Location = New System.Drawing.Point(250, 39)
        Me.dclEndDate.Name = "dclEndDate"
        Me.dclEndDate.ReadOnly = False
        Me.dclEndDate.SeparatorCharacter = "/"
        Me.dclEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dclEndDate.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.dclEndDate, "Please enter the end of the date range to use in analysis")
        Me.dclEndDate.ToolTipText = "Please enter the end of the date range to use in analysis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(219, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "to:"
        '
        'dclStartDate
        '
        Me.dclStartDate.DateValue = New Date(CType(0, Long))
        Me.dclStartDate.Location = New System.Drawing.Point(93, 39)
        Me.dclStartDate.Name = "dclStartDate"
        Me.dclStartDate.ReadOnly = False
        Me.dclStartDate.SeparatorCharacter = "/"
        Me.dclStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dclStartDate.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.dclStartDate, "Please enter the start of the date range to use in analysis")
        Me.dclStartDate.ToolTipText = "Please enter the start of the date range to use in analysis"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "In date range:"
        '
        'cmbSecondarySelection
        '
        Me.cmbSecondarySelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecondarySelection.FormattingEnabled = True
        Me.cmbSecondarySelection.Location = New System.Drawing.Point(291, 14)
        Me.cmbSecondarySelection.Name = "cmbSecondarySelection"
        Me.cmbSecondarySelection.Size = New System.Drawing.Size(165, 21)
        Me.cmbSecondarySelection.Sorted = True
        Me.cmbSecondarySelection.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbSecondarySelection, "Please select a secondary level of filtering")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(257, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "for:"
        '
        'cmbPrimarySelection
        '
        Me.cmbPrimarySelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrimarySelection.FormattingEnabled = True
        Me.cmbPrimarySelection.Items.AddRange(New Object() {"-- Select --", "Entity", "Asset Class", "Asset Allocation Category", "GICS Sector", "Asset", "Investor", "Fund Manager", "Advisor", "Broker"})
        Me.cmbPrimarySelection.Location = New System.Drawing.Point(93, 15)
        Me.cmbPrimarySelection.Name = "cmbPrimarySelection"
        Me.cmbPrimarySelection.Size = New System.Drawing.Size(158, 21)
        Me.cmbPrimarySelection.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbPrimarySelection, "Please select the first level of filtering")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "View Yield of:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnExit)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 593)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1000, 65)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(911, 25)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tbcCharts)
        Me.GroupBox4.Controls.Add(Me.pnlCalculationDetails)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 132)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1000, 459)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'pnlIncomeChart
        '
        Me.pnlIncomeChart.Controls.Add(Me.chtIncome)
        Me.pnlIncomeChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIncomeChart.Location = New System.Drawing.Point(3, 3)
        Me.pnlIncomeChart.Name = "pnlIncomeChart"
        Me.pnlIncomeChart.Size = New System.Drawing.Size(440, 401)
        Me.pnlIncomeChart.TabIndex = 1
        '
        'chtIncome
        '
        Me.chtIncome.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        Me.chtIncome.BackColor = System.Drawing.SystemColors.Control
        SolidBackground5.AssemblyName = "DravoTec.WinForms.Adornments"
        SolidBackground5.Color = System.Drawing.SystemColors.Control
        Me.chtIncome.Background = SolidBackground5
        Me.chtIncome.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.Color, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chtIncome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chtIncome.LegendBox.Dock = DravoTec.WinForms.DockArea.Right
        Me.chtIncome.Location = New System.Drawing.Point(0, 0)
        Me.chtIncome.Name = "chtIncome"
        Me.chtIncome.RandomData.Series = 1
        Me.chtIncome.Size = New System.Drawing.Size(440, 401)
        Me.chtIncome.TabIndex = 3
        TitleDockable1.Text = ""
        Me.chtIncome.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable1})
        Me.chtIncome.View3D.Enabled = True
        '
        'pnlCalculationDetails
        '
        Me.pnlCalculationDetails.Location = New System.Drawing.Point(6, 20)
        Me.pnlCalculationDetails.Name = "pnlCalculationDetails"
        Me.pnlCalculationDetails.Size = New System.Drawing.Size(525, 433)
        Me.pnlCalculationDetails.TabIndex = 0
        '
        'tbcCharts
        '
        Me.tbcCharts.Controls.Add(Me.tbpIncome)
        Me.tbcCharts.Controls.Add(Me.tbpExpenses)
        Me.tbcCharts.Location = New System.Drawing.Point(537, 20)
        Me.tbcCharts.Name = "tbcCharts"
        Me.tbcCharts.SelectedIndex = 0
        Me.tbcCharts.Size = New System.Drawing.Size(454, 433)
        Me.tbcCharts.TabIndex = 1
        '
        'tbpIncome
        '
        Me.tbpIncome.Controls.Add(Me.pnlIncomeChart)
        Me.tbpIncome.Location = New System.Drawing.Point(4, 22)
        Me.tbpIncome.Name = "tbpIncome"
        Me.tbpIncome.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpIncome.Size = New System.Drawing.Size(446, 407)
        Me.tbpIncome.TabIndex = 0
        Me.tbpIncome.Text = "Income Chart"
        Me.tbpIncome.UseVisualStyleBackColor = True
        '
        'tbpExpenses
        '
        Me.tbpExpenses.Controls.Add(Me.pnlExpenseChart)
        Me.tbpExpenses.Location = New System.Drawing.Point(4, 22)
        Me.tbpExpenses.Name = "tbpExpenses"
        Me.tbpExpenses.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpExpenses.Size = New System.Drawing.Size(446, 407)
        Me.tbpExpenses.TabIndex = 1
        Me.tbpExpenses.Text = "Expense Chart"
        Me.tbpExpenses.UseVisualStyleBackColor = True
        '
        'pnlExpenseChart
        '
        Me.pnlExpenseChart.BackColor = System.Drawing.SystemColors.Control
        Me.pnlExpenseChart.Controls.Add(Me.chtExpenses)
        Me.pnlExpenseChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlExpenseChart.Location = New System.Drawing.Point(3, 3)
        Me.pnlExpenseChart.Name = "pnlExpenseChart"
        Me.pnlExpenseChart.Size = New System.Drawing.Size(440, 401)
        Me.pnlExpenseChart.TabIndex = 0
        '
        'chtExpenses
        '
        Me.chtExpenses.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        Me.chtExpenses.BackColor = System.Drawing.SystemColors.Control
        SolidBackground6.AssemblyName = "DravoTec.WinForms.Adornments"
        SolidBackground6.Color = System.Drawing.SystemColors.Control
        Me.chtExpenses.Background = SolidBackground6
        Me.chtExpenses.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.Color, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chtExpenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chtExpenses.LegendBox.Dock = DravoTec.WinForms.DockArea.Right
        Me.chtExpenses.Location = New System.Drawing.Point(0, 0)
        Me.chtExpenses.Name = "chtExpenses"
        Me.chtExpenses.RandomData.Series = 1
        Me.chtExpenses.Size = New System.Drawing.Size(440, 401)
        Me.chtExpenses.TabIndex = 3
        TitleDockable2.Text = ""
        Me.chtExpenses.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable2})
        Me.chtExpenses.View3D.Enabled = True
        '
        'FrmYieldAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmYieldAnalysis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Yield Analysis"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.pnlIncomeChart.ResumeLayout(False)
        Me.pnlIncomeChart.PerformLayout()
        CType(Me.chtIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcCharts.ResumeLayout(False)
        Me.tbpIncome.ResumeLayout(False)
        Me.tbpExpenses.ResumeLayout(False)
        Me.pnlExpenseChart.ResumeLayout(False)
        Me.pnlExpenseChart.PerformLayout()
        CType(Me.chtExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPrimarySelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents radMarketValue As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dclEndDate As DateControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dclStartDate As DateControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbSecondarySelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radCostBase As System.Windows.Forms.RadioButton
    Friend WithEvents dclMarktetValueOn As DateControl
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlCalculationDetails As System.Windows.Forms.Panel
    Friend WithEvents pnlIncomeChart As System.Windows.Forms.Panel
    Friend WithEvents chtIncome As DravoTec.WinForms.Chart
    Friend WithEvents tbcCharts As System.Windows.Forms.TabControl
    Friend WithEvents tbpIncome As System.Windows.Forms.TabPage
    Friend WithEvents tbpExpenses As System.Windows.Forms.TabPage
    Friend WithEvents pnlExpenseChart As System.Windows.Forms.Panel
    Friend WithEvents chtExpenses As DravoTec.WinForms.Chart
End Class
