<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmYieldGraphs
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
        Dim SolidBackground2 As DravoTec.WinForms.Adornments.SolidBackground = New DravoTec.WinForms.Adornments.SolidBackground
        Dim SeriesAttributes1 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Dim TitleDockable1 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmYieldGraphs))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnShowGraph = New System.Windows.Forms.Button
        Me.radUseCostBase = New System.Windows.Forms.RadioButton
        Me.dctMarketValueOn = New DateControl
        Me.radUseMarketValue = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.dctEndDate = New DateControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.dctStartDate = New DateControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel
        Me.lnkUnselectAll = New System.Windows.Forms.LinkLabel
        Me.lstItems = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbxPrimarySelection = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chtAnalysis = New DravoTec.WinForms.Chart
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.chtAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Yield Analysis Graphs"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 604)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 57)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(906, 23)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from yield analysis graphs")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnShowGraph)
        Me.GroupBox3.Controls.Add(Me.radUseCostBase)
        Me.GroupBox3.Controls.Add(Me.dctMarketValueOn)
        Me.GroupBox3.Controls.Add(Me.radUseMarketValue)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.dctEndDate)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.dctStartDate)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.lnkSelectAll)
        Me.GroupBox3.Controls.Add(Me.lnkUnselectAll)
        Me.GroupBox3.Controls.Add(Me.lstItems)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cbxPrimarySelection)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 61)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1000, 104)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'btnShowGraph
        '
        Me.btnShowGraph.Image = Global.My.Resources.Resources.Chart_Bar_Trend_1
        Me.btnShowGraph.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowGraph.Location = New System.Drawing.Point(888, 72)
        Me.btnShowGraph.Name = "btnShowGraph"
        Me.btnShowGraph.Size = New System.Drawing.Size(98, 25)
        Me.btnShowGraph.TabIndex = 16
        Me.btnShowGraph.Text = "       Show Graph"
        Me.btnShowGraph.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnShowGraph, "Click here to show the yield graphs for selected items")
        Me.btnShowGraph.UseVisualStyleBackColor = True
        '
        'radUseCostBase
        '
        Me.radUseCostBase.AutoSize = True
        Me.radUseCostBase.Checked = True
        Me.radUseCostBase.Location = New System.Drawing.Point(588, 83)
        Me.radUseCostBase.Name = "radUseCostBase"
        Me.radUseCostBase.Size = New System.Drawing.Size(73, 17)
        Me.radUseCostBase.TabIndex = 14
        Me.radUseCostBase.TabStop = True
        Me.radUseCostBase.Text = "Cost Base"
        Me.ToolTip1.SetToolTip(Me.radUseCostBase, "Select this option if you would like to perform yield analysis based on cost base")
        Me.radUseCostBase.UseVisualStyleBackColor = True
        '
        'dctMarketValueOn
        '
        Me.dctMarketValueOn.DateValue = New Date(0)
        Me.dctMarketValueOn.Location = New System.Drawing.Point(699, 60)
        Me.dctMarketValueOn.Name = "dctMarketValueOn"
        Me.dctMarketValueOn.ReadOnly = False
        Me.dctMarketValueOn.SeparatorCharacter = "/"
        Me.dctMarketValueOn.Size = New System.Drawing.Size(128, 24)
        Me.dctMarketValueOn.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.dctMarketValueOn, "If you are performing yield analysis based on market values, please enter the desi" & _
                "red valuation date here")
        Me.dctMarketValueOn.ToolTipText = "If you are performing yield analysis based on market values, please enter the des" & _
            "ired valuation date here"
        '
        'radUseMarketValue
        '
        Me.radUseMarketValue.AutoSize = True
        Me.radUseMarketValue.Location = New System.Drawing.Point(588, 63)
        Me.radUseMarketValue.Name = "radUseMarketValue"
        Me.radUseMarketValue.Size = New System.Drawing.Size(106, 17)
        Me.radUseMarketValue.TabIndex = 12
        Me.radUseMarketValue.Text = "Market value on:"
        Me.ToolTip1.SetToolTip(Me.radUseMarketValue, "Select this option if you would like to perform yield analysis based on market va" & _
                "lue")
        Me.radUseMarketValue.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(585, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Using:"
        '
        'dctEndDate
        '
        Me.dctEndDate.DateValue = New Date(0)
        Me.dctEndDate.Location = New System.Drawing.Point(862, 15)
        Me.dctEndDate.Name = "dctEndDate"
        Me.dctEndDate.ReadOnly = False
        Me.dctEndDate.SeparatorCharacter = "/"
        Me.dctEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dctEndDate.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.dctEndDate, "Please enter the end date of the period under analysis")
        Me.dctEndDate.ToolTipText = "Please enter the end date of the period under analysis"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(835, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "to:"
        '
        'dctStartDate
        '
        Me.dctStartDate.DateValue = New Date(0)
        Me.dctStartDate.Location = New System.Drawing.Point(701, 15)
        Me.dctStartDate.Name = "dctStartDate"
        Me.dctStartDate.ReadOnly = False
        Me.dctStartDate.SeparatorCharacter = "/"
        Me.dctStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dctStartDate.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.dctStartDate, "Please enter the start date of the period under analysis")
        Me.dctStartDate.ToolTipText = "Please enter the start date of the period under analysis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(585, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "From the date range:"
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(291, 47)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(50, 13)
        Me.lnkSelectAll.TabIndex = 5
        Me.lnkSelectAll.TabStop = True
        Me.lnkSelectAll.Text = "Select All"
        Me.ToolTip1.SetToolTip(Me.lnkSelectAll, "Click here to select all of the items in the list")
        '
        'lnkUnselectAll
        '
        Me.lnkUnselectAll.AutoSize = True
        Me.lnkUnselectAll.Location = New System.Drawing.Point(291, 70)
        Me.lnkUnselectAll.Name = "lnkUnselectAll"
        Me.lnkUnselectAll.Size = New System.Drawing.Size(62, 13)
        Me.lnkUnselectAll.TabIndex = 4
        Me.lnkUnselectAll.TabStop = True
        Me.lnkUnselectAll.Text = "Unselect All"
        Me.ToolTip1.SetToolTip(Me.lnkUnselectAll, "Click here to unselect all items in the list")
        '
        'lstItems
        '
        Me.lstItems.FormattingEnabled = True
        Me.lstItems.Location = New System.Drawing.Point(391, 15)
        Me.lstItems.Name = "lstItems"
        Me.lstItems.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstItems.Size = New System.Drawing.Size(154, 82)
        Me.lstItems.Sorted = True
        Me.lstItems.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.lstItems, "Please select the items to include")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(291, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Include:"
        '
        'cbxPrimarySelection
        '
        Me.cbxPrimarySelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPrimarySelection.FormattingEnabled = True
        Me.cbxPrimarySelection.Items.AddRange(New Object() {"-- Select --", "Whole Entity", "Asset Classes", "Asset Allocation Categories", "GICS Sectors", "Assets", "Investors", "Brokers", "Advisors", "Fund Managers"})
        Me.cbxPrimarySelection.Location = New System.Drawing.Point(103, 15)
        Me.cbxPrimarySelection.Name = "cbxPrimarySelection"
        Me.cbxPrimarySelection.Size = New System.Drawing.Size(154, 21)
        Me.cbxPrimarySelection.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cbxPrimarySelection, "Please select your basis for analysis")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Show yield on:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chtAnalysis)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 166)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1000, 432)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'chtAnalysis
        '
        Me.chtAnalysis.AllSeries.BarShape = DravoTec.WinForms.BarShape.Cylinder
        Me.chtAnalysis.AllSeries.Gallery = DravoTec.WinForms.Gallery.Bar
        Me.chtAnalysis.AllSeries.PointLabels.BackColor = System.Drawing.Color.Transparent
        Me.chtAnalysis.AllSeries.PointLabels.BorderColor = System.Drawing.Color.Transparent
        Me.chtAnalysis.AllSeries.PointLabels.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chtAnalysis.AllSeries.PointLabels.Visible = True
        Me.chtAnalysis.AxisX.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chtAnalysis.AxisX.Title.Text = ""
        Me.chtAnalysis.AxisY.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chtAnalysis.AxisY.LabelsFormat.Decimals = 2
        Me.chtAnalysis.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Number
        Me.chtAnalysis.AxisY.Title.Text = "Yield"
        Me.chtAnalysis.BackColor = System.Drawing.SystemColors.Control
        SolidBackground2.AssemblyName = "DravoTec.WinForms.Adornments"
        Me.chtAnalysis.Background = SolidBackground2
        Me.chtAnalysis.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chtAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chtAnalysis.Location = New System.Drawing.Point(3, 17)
        Me.chtAnalysis.Name = "chtAnalysis"
        Me.chtAnalysis.PlotAreaColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chtAnalysis.RandomData.Points = 2
        Me.chtAnalysis.RandomData.Series = 1
        SeriesAttributes1.Color = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.chtAnalysis.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes1})
        Me.chtAnalysis.Size = New System.Drawing.Size(994, 412)
        Me.chtAnalysis.TabIndex = 1
        TitleDockable1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        TitleDockable1.Text = "Yield Graphs"
        Me.chtAnalysis.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable1})
        Me.chtAnalysis.ToolBar.Dock = DravoTec.WinForms.DockArea.Bottom
        Me.chtAnalysis.ToolBar.Visible = True
        Me.chtAnalysis.View3D.Enabled = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmYieldGraphs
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
        Me.Name = "FrmYieldGraphs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Yield Graphs"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.chtAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUnselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lstItems As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxPrimarySelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dctStartDate As DateControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dctEndDate As DateControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents radUseCostBase As System.Windows.Forms.RadioButton
    Friend WithEvents dctMarketValueOn As DateControl
    Friend WithEvents radUseMarketValue As System.Windows.Forms.RadioButton
    Friend WithEvents btnShowGraph As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents chtAnalysis As DravoTec.WinForms.Chart
End Class
