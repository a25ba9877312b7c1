<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPortfolioReturnCalculations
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPortfolioReturnCalculations))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblLoadingProgressOne = New System.Windows.Forms.Label()
        Me.btnShowGraph = New System.Windows.Forms.Button()
        Me.dctEndDate = New DateControl()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dctStartDate = New DateControl()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel()
        Me.lnkUnselectAll = New System.Windows.Forms.LinkLabel()
        Me.lstItems = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxPrimarySelection = New System.Windows.Forms.ComboBox()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbpMain = New System.Windows.Forms.TabPage()
        Me.tbpAdditional = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblLoadingMessageTwo = New System.Windows.Forms.Label()
        Me.pnlBenchmarkOption = New System.Windows.Forms.Panel()
        Me.lnkSelectFromList = New System.Windows.Forms.LinkLabel()
        Me.cmbExchanges = New System.Windows.Forms.ComboBox()
        Me.lnkBrowseForCode = New System.Windows.Forms.LinkLabel()
        Me.radYesBenchmark = New System.Windows.Forms.RadioButton()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.radNoBenchmark = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnShowGraphAdditional = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grpSummary = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlPerformanceMeasures = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpMain.SuspendLayout()
        Me.tbpAdditional.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.pnlBenchmarkOption.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 70)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Time Weighted Return Calculations"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.lblLoadingProgressOne)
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
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(986, 121)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'lblLoadingProgressOne
        '
        Me.lblLoadingProgressOne.Location = New System.Drawing.Point(506, 43)
        Me.lblLoadingProgressOne.Name = "lblLoadingProgressOne"
        Me.lblLoadingProgressOne.Size = New System.Drawing.Size(386, 19)
        Me.lblLoadingProgressOne.TabIndex = 29
        '
        'btnShowGraph
        '
        Me.btnShowGraph.Image = Global.My.Resources.Resources.Chart_Bar_Trend_1
        Me.btnShowGraph.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowGraph.Location = New System.Drawing.Point(704, 87)
        Me.btnShowGraph.Name = "btnShowGraph"
        Me.btnShowGraph.Size = New System.Drawing.Size(188, 31)
        Me.btnShowGraph.TabIndex = 16
        Me.btnShowGraph.Text = "       Calculate time weighted return"
        Me.btnShowGraph.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowGraph.UseVisualStyleBackColor = True
        '
        'dctEndDate
        '
        Me.dctEndDate.DateValue = New Date(CType(0, Long))
        Me.dctEndDate.Location = New System.Drawing.Point(778, 15)
        Me.dctEndDate.Name = "dctEndDate"
        Me.dctEndDate.ReadOnly = False
        Me.dctEndDate.SeparatorCharacter = "/"
        Me.dctEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dctEndDate.TabIndex = 10
        Me.dctEndDate.ToolTipText = "Please enter the end date of the period under analysis"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(751, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "to:"
        '
        'dctStartDate
        '
        Me.dctStartDate.DateValue = New Date(CType(0, Long))
        Me.dctStartDate.Location = New System.Drawing.Point(617, 15)
        Me.dctStartDate.Name = "dctStartDate"
        Me.dctStartDate.ReadOnly = False
        Me.dctStartDate.SeparatorCharacter = "/"
        Me.dctStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dctStartDate.TabIndex = 8
        Me.dctStartDate.ToolTipText = "Please enter the start date of the period under analysis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(500, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "From the date range:"
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(226, 48)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(51, 13)
        Me.lnkSelectAll.TabIndex = 5
        Me.lnkSelectAll.TabStop = True
        Me.lnkSelectAll.Text = "Select All"
        '
        'lnkUnselectAll
        '
        Me.lnkUnselectAll.AutoSize = True
        Me.lnkUnselectAll.Location = New System.Drawing.Point(226, 71)
        Me.lnkUnselectAll.Name = "lnkUnselectAll"
        Me.lnkUnselectAll.Size = New System.Drawing.Size(63, 13)
        Me.lnkUnselectAll.TabIndex = 4
        Me.lnkUnselectAll.TabStop = True
        Me.lnkUnselectAll.Text = "Unselect All"
        '
        'lstItems
        '
        Me.lstItems.FormattingEnabled = True
        Me.lstItems.Location = New System.Drawing.Point(326, 16)
        Me.lstItems.Name = "lstItems"
        Me.lstItems.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstItems.Size = New System.Drawing.Size(154, 95)
        Me.lstItems.Sorted = True
        Me.lstItems.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(226, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Include:"
        '
        'cbxPrimarySelection
        '
        Me.cbxPrimarySelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPrimarySelection.FormattingEnabled = True
        Me.cbxPrimarySelection.Items.AddRange(New Object() {"-- Select --", "No Filter (Whole Portfolio)", "Asset Classes", "Asset Allocation Categories", "GICS Sectors", "Assets", "Investors", "Brokers", "Advisors", "Fund Managers"})
        Me.cbxPrimarySelection.Location = New System.Drawing.Point(63, 15)
        Me.cbxPrimarySelection.Name = "cbxPrimarySelection"
        Me.cbxPrimarySelection.Size = New System.Drawing.Size(154, 21)
        Me.cbxPrimarySelection.TabIndex = 1
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(7, 18)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(46, 13)
        Me.lblFilter.TabIndex = 0
        Me.lblFilter.Text = "Filter by:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpMain)
        Me.TabControl1.Controls.Add(Me.tbpAdditional)
        Me.TabControl1.Location = New System.Drawing.Point(6, 66)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1000, 153)
        Me.TabControl1.TabIndex = 8
        '
        'tbpMain
        '
        Me.tbpMain.Controls.Add(Me.GroupBox4)
        Me.tbpMain.Location = New System.Drawing.Point(4, 22)
        Me.tbpMain.Name = "tbpMain"
        Me.tbpMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMain.Size = New System.Drawing.Size(992, 127)
        Me.tbpMain.TabIndex = 0
        Me.tbpMain.Text = "Main"
        Me.tbpMain.UseVisualStyleBackColor = True
        '
        'tbpAdditional
        '
        Me.tbpAdditional.Controls.Add(Me.GroupBox5)
        Me.tbpAdditional.Location = New System.Drawing.Point(4, 22)
        Me.tbpAdditional.Name = "tbpAdditional"
        Me.tbpAdditional.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAdditional.Size = New System.Drawing.Size(992, 127)
        Me.tbpAdditional.TabIndex = 1
        Me.tbpAdditional.Text = "Benchmarking"
        Me.tbpAdditional.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.lblLoadingMessageTwo)
        Me.GroupBox5.Controls.Add(Me.pnlBenchmarkOption)
        Me.GroupBox5.Controls.Add(Me.btnShowGraphAdditional)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(986, 121)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        '
        'lblLoadingMessageTwo
        '
        Me.lblLoadingMessageTwo.Location = New System.Drawing.Point(347, 15)
        Me.lblLoadingMessageTwo.Name = "lblLoadingMessageTwo"
        Me.lblLoadingMessageTwo.Size = New System.Drawing.Size(303, 19)
        Me.lblLoadingMessageTwo.TabIndex = 27
        '
        'pnlBenchmarkOption
        '
        Me.pnlBenchmarkOption.Controls.Add(Me.lnkSelectFromList)
        Me.pnlBenchmarkOption.Controls.Add(Me.cmbExchanges)
        Me.pnlBenchmarkOption.Controls.Add(Me.lnkBrowseForCode)
        Me.pnlBenchmarkOption.Controls.Add(Me.radYesBenchmark)
        Me.pnlBenchmarkOption.Controls.Add(Me.txtCode)
        Me.pnlBenchmarkOption.Controls.Add(Me.Label10)
        Me.pnlBenchmarkOption.Controls.Add(Me.radNoBenchmark)
        Me.pnlBenchmarkOption.Controls.Add(Me.Label8)
        Me.pnlBenchmarkOption.Controls.Add(Me.Label9)
        Me.pnlBenchmarkOption.Location = New System.Drawing.Point(6, 9)
        Me.pnlBenchmarkOption.Name = "pnlBenchmarkOption"
        Me.pnlBenchmarkOption.Size = New System.Drawing.Size(335, 112)
        Me.pnlBenchmarkOption.TabIndex = 25
        '
        'lnkSelectFromList
        '
        Me.lnkSelectFromList.AutoSize = True
        Me.lnkSelectFromList.Location = New System.Drawing.Point(118, 85)
        Me.lnkSelectFromList.Name = "lnkSelectFromList"
        Me.lnkSelectFromList.Size = New System.Drawing.Size(140, 13)
        Me.lnkSelectFromList.TabIndex = 25
        Me.lnkSelectFromList.TabStop = True
        Me.lnkSelectFromList.Text = "Select benchmark from a list"
        '
        'cmbExchanges
        '
        Me.cmbExchanges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExchanges.Enabled = False
        Me.cmbExchanges.FormattingEnabled = True
        Me.cmbExchanges.Items.AddRange(New Object() {"-- Select --", "No Filter", "Asset Classes", "Asset Allocation Categories", "GICS Sectors", "Assets", "Investors", "Brokers", "Advisors", "Fund Managers"})
        Me.cmbExchanges.Location = New System.Drawing.Point(121, 29)
        Me.cmbExchanges.Name = "cmbExchanges"
        Me.cmbExchanges.Size = New System.Drawing.Size(194, 21)
        Me.cmbExchanges.TabIndex = 22
        '
        'lnkBrowseForCode
        '
        Me.lnkBrowseForCode.AutoSize = True
        Me.lnkBrowseForCode.Enabled = False
        Me.lnkBrowseForCode.Location = New System.Drawing.Point(273, 56)
        Me.lnkBrowseForCode.Name = "lnkBrowseForCode"
        Me.lnkBrowseForCode.Size = New System.Drawing.Size(42, 13)
        Me.lnkBrowseForCode.TabIndex = 24
        Me.lnkBrowseForCode.TabStop = True
        Me.lnkBrowseForCode.Text = "Browse"
        '
        'radYesBenchmark
        '
        Me.radYesBenchmark.AutoSize = True
        Me.radYesBenchmark.Checked = True
        Me.radYesBenchmark.Location = New System.Drawing.Point(121, 6)
        Me.radYesBenchmark.Name = "radYesBenchmark"
        Me.radYesBenchmark.Size = New System.Drawing.Size(43, 17)
        Me.radYesBenchmark.TabIndex = 17
        Me.radYesBenchmark.TabStop = True
        Me.radYesBenchmark.Text = "Yes"
        Me.radYesBenchmark.UseVisualStyleBackColor = True
        '
        'txtCode
        '
        Me.txtCode.Enabled = False
        Me.txtCode.Location = New System.Drawing.Point(121, 53)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(146, 20)
        Me.txtCode.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Include benchmark:"
        '
        'radNoBenchmark
        '
        Me.radNoBenchmark.AutoSize = True
        Me.radNoBenchmark.Location = New System.Drawing.Point(184, 6)
        Me.radNoBenchmark.Name = "radNoBenchmark"
        Me.radNoBenchmark.Size = New System.Drawing.Size(39, 17)
        Me.radNoBenchmark.TabIndex = 19
        Me.radNoBenchmark.Text = "No"
        Me.radNoBenchmark.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(76, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Code:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(54, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Exchange:"
        '
        'btnShowGraphAdditional
        '
        Me.btnShowGraphAdditional.Image = Global.My.Resources.Resources.Chart_Bar_Trend_1
        Me.btnShowGraphAdditional.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowGraphAdditional.Location = New System.Drawing.Point(415, 61)
        Me.btnShowGraphAdditional.Name = "btnShowGraphAdditional"
        Me.btnShowGraphAdditional.Size = New System.Drawing.Size(188, 31)
        Me.btnShowGraphAdditional.TabIndex = 16
        Me.btnShowGraphAdditional.Text = "       Calculate time weighted return"
        Me.btnShowGraphAdditional.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowGraphAdditional.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 608)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 54)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(913, 20)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 17
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'grpSummary
        '
        Me.grpSummary.Controls.Add(Me.Label11)
        Me.grpSummary.Controls.Add(Me.Label2)
        Me.grpSummary.Controls.Add(Me.pnlPerformanceMeasures)
        Me.grpSummary.Location = New System.Drawing.Point(10, 225)
        Me.grpSummary.Name = "grpSummary"
        Me.grpSummary.Size = New System.Drawing.Size(1000, 381)
        Me.grpSummary.TabIndex = 0
        Me.grpSummary.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(326, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(183, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "True Time Weighted Return"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Item Name"
        '
        'pnlPerformanceMeasures
        '
        Me.pnlPerformanceMeasures.AutoScroll = True
        Me.pnlPerformanceMeasures.Location = New System.Drawing.Point(10, 35)
        Me.pnlPerformanceMeasures.Name = "pnlPerformanceMeasures"
        Me.pnlPerformanceMeasures.Size = New System.Drawing.Size(870, 329)
        Me.pnlPerformanceMeasures.TabIndex = 0
        '
        'FrmPortfolioReturnCalculations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.grpSummary)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmPortfolioReturnCalculations"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Weighted Returns"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tbpMain.ResumeLayout(False)
        Me.tbpAdditional.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.pnlBenchmarkOption.ResumeLayout(False)
        Me.pnlBenchmarkOption.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.grpSummary.ResumeLayout(False)
        Me.grpSummary.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoadingProgressOne As System.Windows.Forms.Label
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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpMain As System.Windows.Forms.TabPage
    Friend WithEvents tbpAdditional As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoadingMessageTwo As System.Windows.Forms.Label
    Friend WithEvents pnlBenchmarkOption As System.Windows.Forms.Panel
    Friend WithEvents cmbExchanges As System.Windows.Forms.ComboBox
    Friend WithEvents lnkBrowseForCode As System.Windows.Forms.LinkLabel
    Friend WithEvents radYesBenchmark As System.Windows.Forms.RadioButton
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents radNoBenchmark As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnShowGraphAdditional As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grpSummary As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPerformanceMeasures As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkSelectFromList As System.Windows.Forms.LinkLabel
End Class
