<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BalanceSheetReportPanel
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
        Me.ChkIncludeNotes = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbLevelOfDetail = New System.Windows.Forms.ComboBox
        Me.chkShowConsolidatedColumns = New System.Windows.Forms.CheckBox
        Me.dclComparisonDate = New DateControl
        Me.chkUseMarketValuesOfAssets = New System.Windows.Forms.CheckBox
        Me.btnGenerateBalanceSheet = New System.Windows.Forms.Button
        Me.chkHideAccountNumbers = New System.Windows.Forms.CheckBox
        Me.dclDateAsAt = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkBalanceSheet = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkIncludeNotes)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbLevelOfDetail)
        Me.GroupBox1.Controls.Add(Me.chkShowConsolidatedColumns)
        Me.GroupBox1.Controls.Add(Me.dclComparisonDate)
        Me.GroupBox1.Controls.Add(Me.chkUseMarketValuesOfAssets)
        Me.GroupBox1.Controls.Add(Me.btnGenerateBalanceSheet)
        Me.GroupBox1.Controls.Add(Me.chkHideAccountNumbers)
        Me.GroupBox1.Controls.Add(Me.dclDateAsAt)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkBalanceSheet)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 276)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ChkIncludeNotes
        '
        Me.ChkIncludeNotes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkIncludeNotes.Location = New System.Drawing.Point(55, 159)
        Me.ChkIncludeNotes.Name = "ChkIncludeNotes"
        Me.ChkIncludeNotes.Size = New System.Drawing.Size(184, 20)
        Me.ChkIncludeNotes.TabIndex = 5
        Me.ChkIncludeNotes.Text = "Include account notes"
        Me.ChkIncludeNotes.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(58, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Comparison date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 209)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Level of detail:"
        '
        'cmbLevelOfDetail
        '
        Me.cmbLevelOfDetail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLevelOfDetail.FormattingEnabled = True
        Me.cmbLevelOfDetail.Location = New System.Drawing.Point(225, 209)
        Me.cmbLevelOfDetail.Name = "cmbLevelOfDetail"
        Me.cmbLevelOfDetail.Size = New System.Drawing.Size(64, 21)
        Me.cmbLevelOfDetail.TabIndex = 7
        '
        'chkShowConsolidatedColumns
        '
        Me.chkShowConsolidatedColumns.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowConsolidatedColumns.Location = New System.Drawing.Point(55, 136)
        Me.chkShowConsolidatedColumns.Name = "chkShowConsolidatedColumns"
        Me.chkShowConsolidatedColumns.Size = New System.Drawing.Size(184, 17)
        Me.chkShowConsolidatedColumns.TabIndex = 4
        Me.chkShowConsolidatedColumns.Text = "Show consolidated amounts"
        Me.ToolTip1.SetToolTip(Me.chkShowConsolidatedColumns, "Tick this box to show the consolidated amounts for all of the selected entities a" & _
                "s a column in this report")
        Me.chkShowConsolidatedColumns.UseVisualStyleBackColor = True
        '
        'dclComparisonDate
        '
        Me.dclComparisonDate.DateValue = New Date(CType(0, Long))
        Me.dclComparisonDate.Location = New System.Drawing.Point(225, 183)
        Me.dclComparisonDate.Name = "dclComparisonDate"
        Me.dclComparisonDate.ReadOnly = False
        Me.dclComparisonDate.SeparatorCharacter = "/"
        Me.dclComparisonDate.Size = New System.Drawing.Size(128, 24)
        Me.dclComparisonDate.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.dclComparisonDate, "Enter the desired comparison date here")
        Me.dclComparisonDate.ToolTipText = "Enter the desired comparison date here"
        '
        'chkUseMarketValuesOfAssets
        '
        Me.chkUseMarketValuesOfAssets.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseMarketValuesOfAssets.Location = New System.Drawing.Point(55, 113)
        Me.chkUseMarketValuesOfAssets.Name = "chkUseMarketValuesOfAssets"
        Me.chkUseMarketValuesOfAssets.Size = New System.Drawing.Size(184, 17)
        Me.chkUseMarketValuesOfAssets.TabIndex = 3
        Me.chkUseMarketValuesOfAssets.Text = "Use market values of assets"
        Me.ToolTip1.SetToolTip(Me.chkUseMarketValuesOfAssets, "Tick this box if you would like to show market values of assets, rather than thei" & _
                "r cost base")
        Me.chkUseMarketValuesOfAssets.UseVisualStyleBackColor = True
        '
        'btnGenerateBalanceSheet
        '
        Me.btnGenerateBalanceSheet.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateBalanceSheet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateBalanceSheet.Location = New System.Drawing.Point(225, 237)
        Me.btnGenerateBalanceSheet.Name = "btnGenerateBalanceSheet"
        Me.btnGenerateBalanceSheet.Size = New System.Drawing.Size(219, 23)
        Me.btnGenerateBalanceSheet.TabIndex = 8
        Me.btnGenerateBalanceSheet.Text = "Generate Balance Sheet"
        Me.btnGenerateBalanceSheet.UseVisualStyleBackColor = True
        '
        'chkHideAccountNumbers
        '
        Me.chkHideAccountNumbers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHideAccountNumbers.Location = New System.Drawing.Point(55, 88)
        Me.chkHideAccountNumbers.Name = "chkHideAccountNumbers"
        Me.chkHideAccountNumbers.Size = New System.Drawing.Size(184, 17)
        Me.chkHideAccountNumbers.TabIndex = 2
        Me.chkHideAccountNumbers.Text = "Hide account numbers "
        Me.ToolTip1.SetToolTip(Me.chkHideAccountNumbers, "Tick this box to hide account numbers on the report")
        Me.chkHideAccountNumbers.UseVisualStyleBackColor = True
        '
        'dclDateAsAt
        '
        Me.dclDateAsAt.DateValue = New Date(CType(0, Long))
        Me.dclDateAsAt.Location = New System.Drawing.Point(143, 50)
        Me.dclDateAsAt.Name = "dclDateAsAt"
        Me.dclDateAsAt.ReadOnly = False
        Me.dclDateAsAt.SeparatorCharacter = "/"
        Me.dclDateAsAt.Size = New System.Drawing.Size(128, 24)
        Me.dclDateAsAt.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dclDateAsAt, "Enter the date you would like to report for")
        Me.dclDateAsAt.ToolTipText = "Enter the date you would like to report for"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Report as at:"
        '
        'chkBalanceSheet
        '
        Me.chkBalanceSheet.AutoSize = True
        Me.chkBalanceSheet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBalanceSheet.Location = New System.Drawing.Point(15, 19)
        Me.chkBalanceSheet.Name = "chkBalanceSheet"
        Me.chkBalanceSheet.Size = New System.Drawing.Size(112, 18)
        Me.chkBalanceSheet.TabIndex = 0
        Me.chkBalanceSheet.Text = "Balance Sheet"
        Me.ToolTip1.SetToolTip(Me.chkBalanceSheet, "Tick this box to include balance sheet in the list of reports to be produced")
        Me.chkBalanceSheet.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.None
        '
        'BalanceSheetReportPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "BalanceSheetReportPanel"
        Me.Size = New System.Drawing.Size(900, 289)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkBalanceSheet As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerateBalanceSheet As System.Windows.Forms.Button
    Friend WithEvents chkHideAccountNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents dclDateAsAt As DateControl
    Friend WithEvents dclComparisonDate As DateControl
    Friend WithEvents chkUseMarketValuesOfAssets As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents chkShowConsolidatedColumns As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbLevelOfDetail As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkIncludeNotes As System.Windows.Forms.CheckBox
End Class
