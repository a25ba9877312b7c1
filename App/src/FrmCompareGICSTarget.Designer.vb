<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCompareGICSTarget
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
        Dim solidBackground1 As DravoTec.WinForms.Adornments.SolidBackground = New DravoTec.WinForms.Adornments.SolidBackground
        Dim titleDockable1 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCompareGICSTarget))
        Me.tbpChart = New System.Windows.Forms.TabPage
        Me.chtTargetvsActual = New DravoTec.WinForms.Chart
        Me.tbpDataTable = New System.Windows.Forms.TabPage
        Me.trvGICS = New System.Windows.Forms.TreeView
        Me.btnGenerateReport = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.PnlAssetDetail = New System.Windows.Forms.Panel
        Me.DtgvTest = New System.Windows.Forms.DataGridView
        Me.tbpAssetList = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.radCostBase = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dclRevalDate = New DateControl
        Me.tbcInformation = New System.Windows.Forms.TabControl
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dclReportOn = New DateControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.radMarketValue = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.tbpChart.SuspendLayout()
        CType(Me.chtTargetvsActual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpDataTable.SuspendLayout()
        Me.PnlAssetDetail.SuspendLayout()
        CType(Me.DtgvTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAssetList.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tbcInformation.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbpChart
        '
        Me.tbpChart.BackColor = System.Drawing.SystemColors.Control
        Me.tbpChart.Controls.Add(Me.chtTargetvsActual)
        Me.tbpChart.Location = New System.Drawing.Point(4, 22)
        Me.tbpChart.Name = "tbpChart"
        Me.tbpChart.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpChart.Size = New System.Drawing.Size(992, 445)
        Me.tbpChart.TabIndex = 0
        Me.tbpChart.Text = "Analysis Chart"
        '
        'chtTargetvsActual
        '
        Me.chtTargetvsActual.AllSeries.BarShape = CType(1, DravoTec.WinForms.BarShape)
        Me.chtTargetvsActual.AllSeries.Gallery = DravoTec.WinForms.Gallery.Bar
        Me.chtTargetvsActual.AllSeries.PointLabels.BackColor = System.Drawing.Color.Transparent
        Me.chtTargetvsActual.AllSeries.PointLabels.BorderColor = System.Drawing.Color.Transparent
        Me.chtTargetvsActual.AllSeries.PointLabels.Visible = True
        Me.chtTargetvsActual.AxisX.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chtTargetvsActual.AxisX.Title.Text = ""
        Me.chtTargetvsActual.AxisY.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chtTargetvsActual.AxisY.LabelsFormat.Decimals = 2
        Me.chtTargetvsActual.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Percentage
        Me.chtTargetvsActual.AxisY.Title.Text = ""
        Me.chtTargetvsActual.BackColor = System.Drawing.SystemColors.Control
        solidBackground1.AssemblyName = "DravoTec.WinForms.Adornments"
        solidBackground1.Color = System.Drawing.SystemColors.Control
        Me.chtTargetvsActual.Background = solidBackground1
        Me.chtTargetvsActual.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chtTargetvsActual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chtTargetvsActual.Location = New System.Drawing.Point(3, 3)
        Me.chtTargetvsActual.Name = "chtTargetvsActual"
        Me.chtTargetvsActual.RandomData.Series = 2
        Me.chtTargetvsActual.Size = New System.Drawing.Size(986, 439)
        Me.chtTargetvsActual.TabIndex = 2
        titleDockable1.Text = "GICS Weighting of Portfolio"
        Me.chtTargetvsActual.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {titleDockable1})
        Me.chtTargetvsActual.View3D.Enabled = True
        '
        'tbpDataTable
        '
        Me.tbpDataTable.BackColor = System.Drawing.SystemColors.Control
        Me.tbpDataTable.Controls.Add(Me.trvGICS)
        Me.tbpDataTable.Location = New System.Drawing.Point(4, 22)
        Me.tbpDataTable.Name = "tbpDataTable"
        Me.tbpDataTable.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpDataTable.Size = New System.Drawing.Size(992, 445)
        Me.tbpDataTable.TabIndex = 1
        Me.tbpDataTable.Text = "Data Table"
        '
        'trvGICS
        '
        Me.trvGICS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvGICS.Location = New System.Drawing.Point(3, 3)
        Me.trvGICS.Name = "trvGICS"
        Me.trvGICS.Size = New System.Drawing.Size(986, 439)
        Me.trvGICS.TabIndex = 2
        '
        'btnGenerateReport
        '
        Me.btnGenerateReport.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateReport.Location = New System.Drawing.Point(827, 43)
        Me.btnGenerateReport.Name = "btnGenerateReport"
        Me.btnGenerateReport.Size = New System.Drawing.Size(155, 23)
        Me.btnGenerateReport.TabIndex = 4
        Me.btnGenerateReport.Text = "Generate Report"
        Me.btnGenerateReport.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(362, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Base analysis on:"
        '
        'PnlAssetDetail
        '
        Me.PnlAssetDetail.AutoScroll = True
        Me.PnlAssetDetail.Controls.Add(Me.DtgvTest)
        Me.PnlAssetDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlAssetDetail.Location = New System.Drawing.Point(0, 0)
        Me.PnlAssetDetail.Name = "PnlAssetDetail"
        Me.PnlAssetDetail.Size = New System.Drawing.Size(992, 445)
        Me.PnlAssetDetail.TabIndex = 0
        '
        'DtgvTest
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DtgvTest.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DtgvTest.AllowUserToAddRows = False
        Me.DtgvTest.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DtgvTest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtgvTest.DefaultCellStyle = DataGridViewCellStyle2
        Me.DtgvTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtgvTest.Location = New System.Drawing.Point(0, 0)
        Me.DtgvTest.Name = "DtgvTest"
        Me.DtgvTest.ReadOnly = True
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtgvTest.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DtgvTest.RowTemplate.Height = 42
        Me.DtgvTest.Size = New System.Drawing.Size(992, 445)
        Me.DtgvTest.TabIndex = 0
        '
        'tbpAssetList
        '
        Me.tbpAssetList.AutoScroll = True
        Me.tbpAssetList.BackColor = System.Drawing.SystemColors.Control
        Me.tbpAssetList.Controls.Add(Me.PnlAssetDetail)
        Me.tbpAssetList.Location = New System.Drawing.Point(4, 22)
        Me.tbpAssetList.Name = "tbpAssetList"
        Me.tbpAssetList.Size = New System.Drawing.Size(992, 445)
        Me.tbpAssetList.TabIndex = 2
        Me.tbpAssetList.Text = "Asset List"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(276, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "GICS Targets versus Actual GICS"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(904, 23)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click this button to close this screen")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'radCostBase
        '
        Me.radCostBase.AutoSize = True
        Me.radCostBase.Location = New System.Drawing.Point(458, 46)
        Me.radCostBase.Name = "radCostBase"
        Me.radCostBase.Size = New System.Drawing.Size(73, 17)
        Me.radCostBase.TabIndex = 2
        Me.radCostBase.Text = "Cost base"
        Me.ToolTip1.SetToolTip(Me.radCostBase, "Select this option if you would like to perform the analysis based on the cost ba" & _
                "se of assets")
        Me.radCostBase.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 70)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 603)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 60)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'dclRevalDate
        '
        Me.dclRevalDate.DateValue = New Date(CType(0, Long))
        Me.dclRevalDate.Location = New System.Drawing.Point(618, 23)
        Me.dclRevalDate.Name = "dclRevalDate"
        Me.dclRevalDate.ReadOnly = False
        Me.dclRevalDate.SeparatorCharacter = "/"
        Me.dclRevalDate.Size = New System.Drawing.Size(128, 24)
        Me.dclRevalDate.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dclRevalDate, "Enter the date you would like to use for analysis")
        Me.dclRevalDate.ToolTipText = "Enter the date you would like to use for analysis"
        '
        'tbcInformation
        '
        Me.tbcInformation.Controls.Add(Me.tbpChart)
        Me.tbcInformation.Controls.Add(Me.tbpDataTable)
        Me.tbcInformation.Controls.Add(Me.tbpAssetList)
        Me.tbcInformation.Location = New System.Drawing.Point(12, 137)
        Me.tbcInformation.Name = "tbcInformation"
        Me.tbcInformation.SelectedIndex = 0
        Me.tbcInformation.Size = New System.Drawing.Size(1000, 471)
        Me.tbcInformation.TabIndex = 7
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dclReportOn)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.btnGenerateReport)
        Me.GroupBox3.Controls.Add(Me.dclRevalDate)
        Me.GroupBox3.Controls.Add(Me.radCostBase)
        Me.GroupBox3.Controls.Add(Me.radMarketValue)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 63)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1000, 69)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'dclReportOn
        '
        Me.dclReportOn.DateValue = New Date(CType(0, Long))
        Me.dclReportOn.Location = New System.Drawing.Point(122, 21)
        Me.dclReportOn.Name = "dclReportOn"
        Me.dclReportOn.ReadOnly = False
        Me.dclReportOn.SeparatorCharacter = "/"
        Me.dclReportOn.Size = New System.Drawing.Size(128, 24)
        Me.dclReportOn.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.dclReportOn, "Enter the date you would like to use for analysis")
        Me.dclReportOn.ToolTipText = "Enter the date you would like to use for analysis"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Report As On:"
        '
        'radMarketValue
        '
        Me.radMarketValue.AutoSize = True
        Me.radMarketValue.Checked = True
        Me.radMarketValue.Location = New System.Drawing.Point(458, 23)
        Me.radMarketValue.Name = "radMarketValue"
        Me.radMarketValue.Size = New System.Drawing.Size(153, 17)
        Me.radMarketValue.TabIndex = 1
        Me.radMarketValue.TabStop = True
        Me.radMarketValue.Text = "Market value of assets on:"
        Me.ToolTip1.SetToolTip(Me.radMarketValue, "Select this option if you would like to perform the analysis based on the market " & _
                "value of assets")
        Me.radMarketValue.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmCompareGICSTarget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.tbcInformation)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCompareGICSTarget"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CompareGICSTarget"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tbpChart.ResumeLayout(False)
        Me.tbpChart.PerformLayout()
        CType(Me.chtTargetvsActual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpDataTable.ResumeLayout(False)
        Me.PnlAssetDetail.ResumeLayout(False)
        CType(Me.DtgvTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAssetList.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.tbcInformation.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbpChart As System.Windows.Forms.TabPage
    Friend WithEvents tbpDataTable As System.Windows.Forms.TabPage
    Friend WithEvents btnGenerateReport As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PnlAssetDetail As System.Windows.Forms.Panel
    Friend WithEvents DtgvTest As System.Windows.Forms.DataGridView
    Friend WithEvents tbpAssetList As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents radCostBase As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dclRevalDate As DateControl
    Friend WithEvents tbcInformation As System.Windows.Forms.TabControl
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents radMarketValue As System.Windows.Forms.RadioButton
    Friend WithEvents trvGICS As System.Windows.Forms.TreeView
    Friend WithEvents chtTargetvsActual As DravoTec.WinForms.Chart
    Friend WithEvents dclReportOn As DateControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
