<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfitAndLossReportPanel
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
        Me.ChkIncludeTax = New System.Windows.Forms.CheckBox
        Me.chkShowConsolidatedColumns = New System.Windows.Forms.CheckBox
        Me.chkIncludeNotes = New System.Windows.Forms.CheckBox
        Me.chkHideZeros = New System.Windows.Forms.CheckBox
        Me.chkCommonSize = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbLevelOfDetail = New System.Windows.Forms.ComboBox
        Me.dclComparisonEnd = New DateControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.dclComparisonStart = New DateControl
        Me.btnGenerateProfitAndLossReport = New System.Windows.Forms.Button
        Me.chkHideAccountNumbers = New System.Windows.Forms.CheckBox
        Me.dclEnd = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.dclStart = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkProfitAndLoss = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkIncludeTax)
        Me.GroupBox1.Controls.Add(Me.chkShowConsolidatedColumns)
        Me.GroupBox1.Controls.Add(Me.chkIncludeNotes)
        Me.GroupBox1.Controls.Add(Me.chkHideZeros)
        Me.GroupBox1.Controls.Add(Me.chkCommonSize)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbLevelOfDetail)
        Me.GroupBox1.Controls.Add(Me.dclComparisonEnd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dclComparisonStart)
        Me.GroupBox1.Controls.Add(Me.btnGenerateProfitAndLossReport)
        Me.GroupBox1.Controls.Add(Me.chkHideAccountNumbers)
        Me.GroupBox1.Controls.Add(Me.dclEnd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dclStart)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkProfitAndLoss)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 308)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ChkIncludeTax
        '
        Me.ChkIncludeTax.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkIncludeTax.Location = New System.Drawing.Point(143, 248)
        Me.ChkIncludeTax.Name = "ChkIncludeTax"
        Me.ChkIncludeTax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ChkIncludeTax.Size = New System.Drawing.Size(169, 22)
        Me.ChkIncludeTax.TabIndex = 17
        Me.ChkIncludeTax.Text = "Include provision for tax"
        Me.ChkIncludeTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkIncludeTax.UseVisualStyleBackColor = True
        '
        'chkShowConsolidatedColumns
        '
        Me.chkShowConsolidatedColumns.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowConsolidatedColumns.Location = New System.Drawing.Point(143, 225)
        Me.chkShowConsolidatedColumns.Name = "chkShowConsolidatedColumns"
        Me.chkShowConsolidatedColumns.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkShowConsolidatedColumns.Size = New System.Drawing.Size(169, 22)
        Me.chkShowConsolidatedColumns.TabIndex = 10
        Me.chkShowConsolidatedColumns.Text = "Show consolidated amounts"
        Me.chkShowConsolidatedColumns.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowConsolidatedColumns.UseVisualStyleBackColor = True
        '
        'chkIncludeNotes
        '
        Me.chkIncludeNotes.AutoSize = True
        Me.chkIncludeNotes.Location = New System.Drawing.Point(143, 205)
        Me.chkIncludeNotes.Name = "chkIncludeNotes"
        Me.chkIncludeNotes.Size = New System.Drawing.Size(132, 17)
        Me.chkIncludeNotes.TabIndex = 9
        Me.chkIncludeNotes.Text = "Include account notes"
        Me.chkIncludeNotes.UseVisualStyleBackColor = True
        '
        'chkHideZeros
        '
        Me.chkHideZeros.AutoSize = True
        Me.chkHideZeros.Location = New System.Drawing.Point(143, 157)
        Me.chkHideZeros.Name = "chkHideZeros"
        Me.chkHideZeros.Size = New System.Drawing.Size(169, 17)
        Me.chkHideZeros.TabIndex = 7
        Me.chkHideZeros.Text = "Hide accounts with zero value"
        Me.chkHideZeros.UseVisualStyleBackColor = True
        '
        'chkCommonSize
        '
        Me.chkCommonSize.AutoSize = True
        Me.chkCommonSize.Location = New System.Drawing.Point(143, 182)
        Me.chkCommonSize.Name = "chkCommonSize"
        Me.chkCommonSize.Size = New System.Drawing.Size(129, 17)
        Me.chkCommonSize.TabIndex = 8
        Me.chkCommonSize.Text = "Show as common size"
        Me.chkCommonSize.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Compare with Period:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(56, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Level of detail:"
        '
        'cmbLevelOfDetail
        '
        Me.cmbLevelOfDetail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLevelOfDetail.FormattingEnabled = True
        Me.cmbLevelOfDetail.Location = New System.Drawing.Point(143, 107)
        Me.cmbLevelOfDetail.Name = "cmbLevelOfDetail"
        Me.cmbLevelOfDetail.Size = New System.Drawing.Size(64, 21)
        Me.cmbLevelOfDetail.TabIndex = 5
        '
        'dclComparisonEnd
        '
        Me.dclComparisonEnd.DateValue = New Date(CType(0, Long))
        Me.dclComparisonEnd.Location = New System.Drawing.Point(297, 80)
        Me.dclComparisonEnd.Name = "dclComparisonEnd"
        Me.dclComparisonEnd.ReadOnly = False
        Me.dclComparisonEnd.SeparatorCharacter = "/"
        Me.dclComparisonEnd.Size = New System.Drawing.Size(128, 24)
        Me.dclComparisonEnd.TabIndex = 4
        Me.dclComparisonEnd.ToolTipText = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(270, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "to:"
        '
        'dclComparisonStart
        '
        Me.dclComparisonStart.DateValue = New Date(CType(0, Long))
        Me.dclComparisonStart.Location = New System.Drawing.Point(143, 80)
        Me.dclComparisonStart.Name = "dclComparisonStart"
        Me.dclComparisonStart.ReadOnly = False
        Me.dclComparisonStart.SeparatorCharacter = "/"
        Me.dclComparisonStart.Size = New System.Drawing.Size(128, 24)
        Me.dclComparisonStart.TabIndex = 3
        Me.dclComparisonStart.ToolTipText = ""
        '
        'btnGenerateProfitAndLossReport
        '
        Me.btnGenerateProfitAndLossReport.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateProfitAndLossReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateProfitAndLossReport.Location = New System.Drawing.Point(143, 275)
        Me.btnGenerateProfitAndLossReport.Name = "btnGenerateProfitAndLossReport"
        Me.btnGenerateProfitAndLossReport.Size = New System.Drawing.Size(219, 23)
        Me.btnGenerateProfitAndLossReport.TabIndex = 11
        Me.btnGenerateProfitAndLossReport.Text = "Generate Profit and Loss"
        Me.btnGenerateProfitAndLossReport.UseVisualStyleBackColor = True
        '
        'chkHideAccountNumbers
        '
        Me.chkHideAccountNumbers.AutoSize = True
        Me.chkHideAccountNumbers.Location = New System.Drawing.Point(143, 134)
        Me.chkHideAccountNumbers.Name = "chkHideAccountNumbers"
        Me.chkHideAccountNumbers.Size = New System.Drawing.Size(132, 17)
        Me.chkHideAccountNumbers.TabIndex = 6
        Me.chkHideAccountNumbers.Text = "Hide account numbers"
        Me.chkHideAccountNumbers.UseVisualStyleBackColor = True
        '
        'dclEnd
        '
        Me.dclEnd.DateValue = New Date(CType(0, Long))
        Me.dclEnd.Location = New System.Drawing.Point(297, 50)
        Me.dclEnd.Name = "dclEnd"
        Me.dclEnd.ReadOnly = False
        Me.dclEnd.SeparatorCharacter = "/"
        Me.dclEnd.Size = New System.Drawing.Size(128, 24)
        Me.dclEnd.TabIndex = 2
        Me.dclEnd.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "to:"
        '
        'dclStart
        '
        Me.dclStart.DateValue = New Date(CType(0, Long))
        Me.dclStart.Location = New System.Drawing.Point(143, 50)
        Me.dclStart.Name = "dclStart"
        Me.dclStart.ReadOnly = False
        Me.dclStart.SeparatorCharacter = "/"
        Me.dclStart.Size = New System.Drawing.Size(128, 24)
        Me.dclStart.TabIndex = 1
        Me.dclStart.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(70, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Date range:"
        '
        'chkProfitAndLoss
        '
        Me.chkProfitAndLoss.AutoSize = True
        Me.chkProfitAndLoss.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProfitAndLoss.Location = New System.Drawing.Point(15, 19)
        Me.chkProfitAndLoss.Name = "chkProfitAndLoss"
        Me.chkProfitAndLoss.Size = New System.Drawing.Size(119, 18)
        Me.chkProfitAndLoss.TabIndex = 0
        Me.chkProfitAndLoss.Text = "Profit and Loss"
        Me.chkProfitAndLoss.UseVisualStyleBackColor = True
        '
        'ProfitAndLossReportPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ProfitAndLossReportPanel"
        Me.Size = New System.Drawing.Size(900, 327)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkProfitAndLoss As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerateProfitAndLossReport As System.Windows.Forms.Button
    Friend WithEvents chkHideAccountNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents dclEnd As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dclStart As DateControl
    Friend WithEvents dclComparisonEnd As DateControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dclComparisonStart As DateControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbLevelOfDetail As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkCommonSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideZeros As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowConsolidatedColumns As System.Windows.Forms.CheckBox
    Friend WithEvents ChkIncludeTax As System.Windows.Forms.CheckBox
End Class
