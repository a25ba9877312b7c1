<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CapitalGainPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkIncludeCapitalGainFromDerivatives = New System.Windows.Forms.CheckBox
        Me.LblInfo = New System.Windows.Forms.Label
        Me.chkIncludeCapitalGainsFromDividends = New System.Windows.Forms.CheckBox
        Me.cbxSortBy = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbxFilterSelection = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxFilterBy = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnGenerateCapitalGainsReport = New System.Windows.Forms.Button
        Me.dclEndDate = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.dclStartDate = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkCapitalGainsReport = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIncludeCapitalGainFromDerivatives)
        Me.GroupBox1.Controls.Add(Me.LblInfo)
        Me.GroupBox1.Controls.Add(Me.chkIncludeCapitalGainsFromDividends)
        Me.GroupBox1.Controls.Add(Me.cbxSortBy)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cbxFilterSelection)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cbxFilterBy)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnGenerateCapitalGainsReport)
        Me.GroupBox1.Controls.Add(Me.dclEndDate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dclStartDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkCapitalGainsReport)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 249)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'chkIncludeCapitalGainFromDerivatives
        '
        Me.chkIncludeCapitalGainFromDerivatives.AutoSize = True
        Me.chkIncludeCapitalGainFromDerivatives.Location = New System.Drawing.Point(143, 197)
        Me.chkIncludeCapitalGainFromDerivatives.Name = "chkIncludeCapitalGainFromDerivatives"
        Me.chkIncludeCapitalGainFromDerivatives.Size = New System.Drawing.Size(292, 17)
        Me.chkIncludeCapitalGainFromDerivatives.TabIndex = 7
        Me.chkIncludeCapitalGainFromDerivatives.Text = "Include capital gains from writing derivatives contracts?"
        Me.ToolTip1.SetToolTip(Me.chkIncludeCapitalGainFromDerivatives, "If you would like the report to include capital gains from in writing derivatives contracts, please tick this box.")
        Me.chkIncludeCapitalGainFromDerivatives.UseVisualStyleBackColor = True
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblInfo.Location = New System.Drawing.Point(210, 20)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(0, 14)
        Me.LblInfo.TabIndex = 17
        '
        'chkIncludeCapitalGainsFromDividends
        '
        Me.chkIncludeCapitalGainsFromDividends.AutoSize = True
        Me.chkIncludeCapitalGainsFromDividends.Location = New System.Drawing.Point(143, 176)
        Me.chkIncludeCapitalGainsFromDividends.Name = "chkIncludeCapitalGainsFromDividends"
        Me.chkIncludeCapitalGainsFromDividends.Size = New System.Drawing.Size(327, 17)
        Me.chkIncludeCapitalGainsFromDividends.TabIndex = 6
        Me.chkIncludeCapitalGainsFromDividends.Text = "Include capital gains from dividends and distributions received?"
        Me.ToolTip1.SetToolTip(Me.chkIncludeCapitalGainsFromDividends, "If you would like the report to include capital gains from in dividends and distributiuons received, please tick this box.")
        Me.chkIncludeCapitalGainsFromDividends.UseVisualStyleBackColor = True
        '
        'cbxSortBy
        '
        Me.cbxSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSortBy.FormattingEnabled = True
        Me.cbxSortBy.Items.AddRange(New Object() {"-- Select --", "Asset Code", "Date"})
        Me.cbxSortBy.Location = New System.Drawing.Point(143, 149)
        Me.cbxSortBy.Name = "cbxSortBy"
        Me.cbxSortBy.Size = New System.Drawing.Size(113, 21)
        Me.cbxSortBy.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(70, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Sort by:"
        '
        'cbxFilterSelection
        '
        Me.cbxFilterSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFilterSelection.FormattingEnabled = True
        Me.cbxFilterSelection.Items.AddRange(New Object() {"-- Select --"})
        Me.cbxFilterSelection.Location = New System.Drawing.Point(143, 122)
        Me.cbxFilterSelection.Name = "cbxFilterSelection"
        Me.cbxFilterSelection.Size = New System.Drawing.Size(113, 21)
        Me.cbxFilterSelection.Sorted = True
        Me.cbxFilterSelection.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(70, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Select:"
        '
        'cbxFilterBy
        '
        Me.cbxFilterBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFilterBy.FormattingEnabled = True
        Me.cbxFilterBy.Items.AddRange(New Object() {"-- Select --", "No Filter", "Asset", "Asset Class"})
        Me.cbxFilterBy.Location = New System.Drawing.Point(143, 95)
        Me.cbxFilterBy.Name = "cbxFilterBy"
        Me.cbxFilterBy.Size = New System.Drawing.Size(113, 21)
        Me.cbxFilterBy.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(70, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Filter by:"
        '
        'btnGenerateCapitalGainsReport
        '
        Me.btnGenerateCapitalGainsReport.Image = My.Resources.Resources.Tools1
        Me.btnGenerateCapitalGainsReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateCapitalGainsReport.Location = New System.Drawing.Point(143, 220)
        Me.btnGenerateCapitalGainsReport.Name = "btnGenerateCapitalGainsReport"
        Me.btnGenerateCapitalGainsReport.Size = New System.Drawing.Size(219, 23)
        Me.btnGenerateCapitalGainsReport.TabIndex = 8
        Me.btnGenerateCapitalGainsReport.Text = "Generate Capital Gains Report"
        Me.btnGenerateCapitalGainsReport.UseVisualStyleBackColor = True
        '
        'dclEndDate
        '
        Me.dclEndDate.DateValue = New Date(CType(0, Long))
        Me.dclEndDate.Location = New System.Drawing.Point(297, 68)
        Me.dclEndDate.Name = "dclEndDate"
        Me.dclEndDate.ReadOnly = False
        Me.dclEndDate.SeparatorCharacter = "/"
        Me.dclEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dclEndDate.TabIndex = 2
        Me.dclEndDate.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "to:"
        '
        'dclStartDate
        '
        Me.dclStartDate.DateValue = New Date(CType(0, Long))
        Me.dclStartDate.Location = New System.Drawing.Point(143, 68)
        Me.dclStartDate.Name = "dclStartDate"
        Me.dclStartDate.ReadOnly = False
        Me.dclStartDate.SeparatorCharacter = "/"
        Me.dclStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dclStartDate.TabIndex = 1
        Me.dclStartDate.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(70, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Date range:"
        '
        'chkCapitalGainsReport
        '
        Me.chkCapitalGainsReport.AutoSize = True
        Me.chkCapitalGainsReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCapitalGainsReport.Location = New System.Drawing.Point(15, 19)
        Me.chkCapitalGainsReport.Name = "chkCapitalGainsReport"
        Me.chkCapitalGainsReport.Size = New System.Drawing.Size(151, 18)
        Me.chkCapitalGainsReport.TabIndex = 0
        Me.chkCapitalGainsReport.Text = "Capital Gains Report"
        Me.chkCapitalGainsReport.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'CapitalGainPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "CapitalGainPanel"
        Me.Size = New System.Drawing.Size(900, 255)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxFilterSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxFilterBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnGenerateCapitalGainsReport As System.Windows.Forms.Button
    Friend WithEvents dclEndDate As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dclStartDate As DateControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkCapitalGainsReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeCapitalGainsFromDividends As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents chkIncludeCapitalGainFromDerivatives As System.Windows.Forms.CheckBox
End Class
