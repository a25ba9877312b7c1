<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIncomeAndExpensesAnalysis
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
        Dim solidbackground1 As DravoTec.WinForms.Adornments.SolidBackground = New DravoTec.WinForms.Adornments.SolidBackground
        Dim solidbackground2 As DravoTec.WinForms.Adornments.SolidBackground
        Dim solidbackground3 As DravoTec.WinForms.Adornments.SolidBackground
        Dim titledockable1 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        solidbackground2 = New DravoTec.WinForms.Adornments.SolidBackground
        Dim titledockable2 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        solidbackground3 = New DravoTec.WinForms.Adornments.SolidBackground
        Dim titledockable3 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIncomeAndExpensesAnalysis))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnShowGraph = New System.Windows.Forms.Button
        Me.dctEndDate = New DateControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.dctStartDate = New DateControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel
        Me.lnkUnselectAll = New System.Windows.Forms.LinkLabel
        Me.lstItems = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbxPrimarySelection = New System.Windows.Forms.ComboBox
        Me.lblFilter = New System.Windows.Forms.Label
        Me.tbcAnalysis = New System.Windows.Forms.TabControl
        Me.tbpType = New System.Windows.Forms.TabPage
        Me.pnlTypeChart = New System.Windows.Forms.Panel
        Me.chtByType = New DravoTec.WinForms.Chart
        Me.pnlTypeLines = New System.Windows.Forms.Panel
        Me.tbpAccount = New System.Windows.Forms.TabPage
        Me.pnlAccountChart = New System.Windows.Forms.Panel
        Me.chtByAccount = New DravoTec.WinForms.Chart
        Me.pnlAccountLines = New System.Windows.Forms.Panel
        Me.tbpItem = New System.Windows.Forms.TabPage
        Me.pnlItemChart = New System.Windows.Forms.Panel
        Me.chtByItem = New DravoTec.WinForms.Chart
        Me.pnlItemLines = New System.Windows.Forms.Panel
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tbcAnalysis.SuspendLayout()
        Me.tbpType.SuspendLayout()
        Me.pnlTypeChart.SuspendLayout()
        CType(Me.chtByType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAccount.SuspendLayout()
        Me.pnlAccountChart.SuspendLayout()
        CType(Me.chtByAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpItem.SuspendLayout()
        Me.pnlItemChart.SuspendLayout()
        CType(Me.chtByItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(19, 31)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(436, 24)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Income Analysis"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 603)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 60)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(906, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnShowGraph)
        Me.GroupBox4.Controls.Add(Me.dctEndDate)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.dctStartDate)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.lnkSelectAll)
        Me.GroupBox4.Controls.Add(Me.lnkUnselectAll)
        Me.GroupBox4.Controls.Add(Me.lstItems)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.cbxPrimarySelection)
        Me.GroupBox4.Controls.Add(Me.lblFilter)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 61)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1000, 104)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'btnShowGraph
        '
        Me.btnShowGraph.Image = Global.My.Resources.Resources.Chart_Bar_Trend_1
        Me.btnShowGraph.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowGraph.Location = New System.Drawing.Point(887, 72)
        Me.btnShowGraph.Name = "btnShowGraph"
        Me.btnShowGraph.Size = New System.Drawing.Size(94, 25)
        Me.btnShowGraph.TabIndex = 16
        Me.btnShowGraph.Text = "       Show Graph"
        Me.btnShowGraph.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnShowGraph, "Click here to refresh the graph and details shown below")
        Me.btnShowGraph.UseVisualStyleBackColor = True
        '
        'dctEndDate
        '
        Me.dctEndDate.DateValue = New Date(CType(0, Long))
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
        Me.dctStartDate.DateValue = New Date(CType(0, Long))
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
        Me.ToolTip1.SetToolTip(Me.lnkSelectAll, "Click here to select all of the item on the list")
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
        Me.ToolTip1.SetToolTip(Me.lnkUnselectAll, "Click here to unselect all of the items from the list")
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
        Me.ToolTip1.SetToolTip(Me.lstItems, "Please select the items you would like to include in the filter")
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
        Me.cbxPrimarySelection.Items.AddRange(New Object() {"-- Select --", "No Filter", "Asset Classes", "Asset Allocation Categories", "GICS Sectors", "Assets", "Investors", "Brokers", "Advisors", "Fund Managers"})
        Me.cbxPrimarySelection.Location = New System.Drawing.Point(103, 15)
        Me.cbxPrimarySelection.Name = "cbxPrimarySelection"
        Me.cbxPrimarySelection.Size = New System.Drawing.Size(154, 21)
        Me.cbxPrimarySelection.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cbxPrimarySelection, "Please select any desired filter criteria")
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(7, 18)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(90, 13)
        Me.lblFilter.TabIndex = 0
        Me.lblFilter.Text = "Filter Income for:"
        '
        'tbcAnalysis
        '
        Me.tbcAnalysis.Controls.Add(Me.tbpType)
        Me.tbcAnalysis.Controls.Add(Me.tbpAccount)
        Me.tbcAnalysis.Controls.Add(Me.tbpItem)
        Me.tbcAnalysis.Location = New System.Drawing.Point(12, 171)
        Me.tbcAnalysis.Name = "tbcAnalysis"
        Me.tbcAnalysis.SelectedIndex = 0
        Me.tbcAnalysis.Size = New System.Drawing.Size(1000, 426)
        Me.tbcAnalysis.TabIndex = 4
        '
        'tbpType
        '
        Me.tbpType.BackColor = System.Drawing.SystemColors.Control
        Me.tbpType.Controls.Add(Me.pnlTypeChart)
        Me.tbpType.Controls.Add(Me.pnlTypeLines)
        Me.tbpType.Location = New System.Drawing.Point(4, 22)
        Me.tbpType.Name = "tbpType"
        Me.tbpType.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpType.Size = New System.Drawing.Size(992, 400)
        Me.tbpType.TabIndex = 1
        Me.tbpType.Text = "Grouped by Type"
        Me.ToolTip1.SetToolTip(Me.tbpType, "This tab displays the transactions grouped by transaction type")
        Me.tbpType.ToolTipText = "This tab displays the transactions grouped by transaction type"
        '
        'pnlTypeChart
        '
        Me.pnlTypeChart.AutoScroll = True
        Me.pnlTypeChart.Controls.Add(Me.chtByType)
        Me.pnlTypeChart.Location = New System.Drawing.Point(497, 6)
        Me.pnlTypeChart.Name = "pnlTypeChart"
        Me.pnlTypeChart.Size = New System.Drawing.Size(480, 388)
        Me.pnlTypeChart.TabIndex = 1
        '
        'chtByType
        '
        Me.chtByType.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        Me.chtByType.BackColor = System.Drawing.SystemColors.Control
        solidbackground1.AssemblyName = "DravoTec.WinForms.Adornments"
        solidbackground1.Color = System.Drawing.SystemColors.Control
        Me.chtByType.Background = solidbackground1
        Me.chtByType.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.Color, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chtByType.Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.chtByType.LegendBox, DravoTec.WinForms.DockableBar).Dock = DravoTec.WinForms.DockArea.Right
        Me.chtByType.Location = New System.Drawing.Point(0, 0)
        Me.chtByType.Name = "chtByType"
        Me.chtByType.RandomData.Series = 1
        Me.chtByType.Size = New System.Drawing.Size(480, 388)
        Me.chtByType.TabIndex = 4
        titledockable1.Text = ""
        Me.chtByType.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {titledockable1})
        Me.chtByType.View3D.Enabled = True
        '
        'pnlTypeLines
        '
        Me.pnlTypeLines.AutoScroll = True
        Me.pnlTypeLines.Location = New System.Drawing.Point(6, 6)
        Me.pnlTypeLines.Name = "pnlTypeLines"
        Me.pnlTypeLines.Size = New System.Drawing.Size(480, 388)
        Me.pnlTypeLines.TabIndex = 0
        '
        'tbpAccount
        '
        Me.tbpAccount.BackColor = System.Drawing.SystemColors.Control
        Me.tbpAccount.Controls.Add(Me.pnlAccountChart)
        Me.tbpAccount.Controls.Add(Me.pnlAccountLines)
        Me.tbpAccount.Location = New System.Drawing.Point(4, 22)
        Me.tbpAccount.Name = "tbpAccount"
        Me.tbpAccount.Size = New System.Drawing.Size(992, 400)
        Me.tbpAccount.TabIndex = 2
        Me.tbpAccount.Text = "Grouped by Accounts"
        Me.ToolTip1.SetToolTip(Me.tbpAccount, "This tab displays the transactions grouped by accounts")
        Me.tbpAccount.ToolTipText = "This tab displays the transactions grouped by accounts"
        '
        'pnlAccountChart
        '
        Me.pnlAccountChart.AutoScroll = True
        Me.pnlAccountChart.Controls.Add(Me.chtByAccount)
        Me.pnlAccountChart.Location = New System.Drawing.Point(497, 6)
        Me.pnlAccountChart.Name = "pnlAccountChart"
        Me.pnlAccountChart.Size = New System.Drawing.Size(480, 388)
        Me.pnlAccountChart.TabIndex = 3
        '
        'chtByAccount
        '
        Me.chtByAccount.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        Me.chtByAccount.BackColor = System.Drawing.SystemColors.Control
        solidbackground2.AssemblyName = "DravoTec.WinForms.Adornments"
        solidbackground2.Color = System.Drawing.SystemColors.Control
        Me.chtByAccount.Background = solidbackground2
        Me.chtByAccount.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.Color, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chtByAccount.Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.chtByAccount.LegendBox, DravoTec.WinForms.DockableBar).Dock = DravoTec.WinForms.DockArea.Right
        Me.chtByAccount.Location = New System.Drawing.Point(0, 0)
        Me.chtByAccount.Name = "chtByAccount"
        Me.chtByAccount.RandomData.Series = 1
        Me.chtByAccount.Size = New System.Drawing.Size(480, 388)
        Me.chtByAccount.TabIndex = 5
        titledockable2.Text = ""
        Me.chtByAccount.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {titledockable2})
        Me.chtByAccount.View3D.Enabled = True
        '
        'pnlAccountLines
        '
        Me.pnlAccountLines.AutoScroll = True
        Me.pnlAccountLines.Location = New System.Drawing.Point(6, 6)
        Me.pnlAccountLines.Name = "pnlAccountLines"
        Me.pnlAccountLines.Size = New System.Drawing.Size(480, 388)
        Me.pnlAccountLines.TabIndex = 2
        '
        'tbpItem
        '
        Me.tbpItem.BackColor = System.Drawing.SystemColors.Control
        Me.tbpItem.Controls.Add(Me.pnlItemChart)
        Me.tbpItem.Controls.Add(Me.pnlItemLines)
        Me.tbpItem.Location = New System.Drawing.Point(4, 22)
        Me.tbpItem.Name = "tbpItem"
        Me.tbpItem.Size = New System.Drawing.Size(992, 400)
        Me.tbpItem.TabIndex = 3
        Me.tbpItem.Text = "Item"
        Me.ToolTip1.SetToolTip(Me.tbpItem, "This tab displays the transactions grouped by items selected from the list above")
        Me.tbpItem.ToolTipText = "This tab displays the transactions grouped by items selected from the list above"
        '
        'pnlItemChart
        '
        Me.pnlItemChart.AutoScroll = True
        Me.pnlItemChart.Controls.Add(Me.chtByItem)
        Me.pnlItemChart.Location = New System.Drawing.Point(497, 6)
        Me.pnlItemChart.Name = "pnlItemChart"
        Me.pnlItemChart.Size = New System.Drawing.Size(480, 388)
        Me.pnlItemChart.TabIndex = 4
        '
        'chtByItem
        '
        Me.chtByItem.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        Me.chtByItem.BackColor = System.Drawing.SystemColors.Control
        solidbackground3.AssemblyName = "DravoTec.WinForms.Adornments"
        solidbackground3.Color = System.Drawing.SystemColors.Control
        Me.chtByItem.Background = solidbackground3
        Me.chtByItem.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.Color, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chtByItem.Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.chtByItem.LegendBox, DravoTec.WinForms.DockableBar).Dock = DravoTec.WinForms.DockArea.Right
        Me.chtByItem.Location = New System.Drawing.Point(0, 0)
        Me.chtByItem.Name = "chtByItem"
        Me.chtByItem.RandomData.Series = 1
        Me.chtByItem.Size = New System.Drawing.Size(480, 388)
        Me.chtByItem.TabIndex = 5
        titledockable3.Text = ""
        Me.chtByItem.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {titledockable3})
        Me.chtByItem.View3D.Enabled = True
        '
        'pnlItemLines
        '
        Me.pnlItemLines.AutoScroll = True
        Me.pnlItemLines.Location = New System.Drawing.Point(6, 6)
        Me.pnlItemLines.Name = "pnlItemLines"
        Me.pnlItemLines.Size = New System.Drawing.Size(480, 388)
        Me.pnlItemLines.TabIndex = 3
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmIncomeAndExpensesAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.tbcAnalysis)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmIncomeAndExpensesAnalysis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Analysis"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tbcAnalysis.ResumeLayout(False)
        Me.tbpType.ResumeLayout(False)
        Me.pnlTypeChart.ResumeLayout(False)
        Me.pnlTypeChart.PerformLayout()
        CType(Me.chtByType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAccount.ResumeLayout(False)
        Me.pnlAccountChart.ResumeLayout(False)
        Me.pnlAccountChart.PerformLayout()
        CType(Me.chtByAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpItem.ResumeLayout(False)
        Me.pnlItemChart.ResumeLayout(False)
        Me.pnlItemChart.PerformLayout()
        CType(Me.chtByItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnShowGraph As System.Windows.Forms.Button
    Friend WithEvents dctEndDate As DateControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dctStartDate As DateControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUnselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lstItems As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxPrimarySelection As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents tbcAnalysis As System.Windows.Forms.TabControl
    Friend WithEvents tbpType As System.Windows.Forms.TabPage
    Friend WithEvents tbpAccount As System.Windows.Forms.TabPage
    Friend WithEvents tbpItem As System.Windows.Forms.TabPage
    Friend WithEvents pnlTypeChart As System.Windows.Forms.Panel
    Friend WithEvents pnlTypeLines As System.Windows.Forms.Panel
    Friend WithEvents pnlAccountChart As System.Windows.Forms.Panel
    Friend WithEvents pnlAccountLines As System.Windows.Forms.Panel
    Friend WithEvents pnlItemChart As System.Windows.Forms.Panel
    Friend WithEvents pnlItemLines As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents chtByType As DravoTec.WinForms.Chart
    Friend WithEvents chtByAccount As DravoTec.WinForms.Chart
    Friend WithEvents chtByItem As DravoTec.WinForms.Chart
    Friend WithEvents ToolTip1 As ManageInvestToolTip
End Class
