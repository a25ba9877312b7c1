<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetSummaryPanel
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
        Me.LblInfo = New System.Windows.Forms.Label
        Me.chkIncludeNotes = New System.Windows.Forms.CheckBox
        Me.CmbAssetClassSummary = New System.Windows.Forms.ComboBox
        Me.cmbAssetsToInclude = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnGenerateAssetSummary = New System.Windows.Forms.Button
        Me.ChkIncludeCashSummary = New System.Windows.Forms.CheckBox
        Me.dclDateAsAt = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkAssetSummary = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblInfo)
        Me.GroupBox1.Controls.Add(Me.chkIncludeNotes)
        Me.GroupBox1.Controls.Add(Me.CmbAssetClassSummary)
        Me.GroupBox1.Controls.Add(Me.cmbAssetsToInclude)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnGenerateAssetSummary)
        Me.GroupBox1.Controls.Add(Me.ChkIncludeCashSummary)
        Me.GroupBox1.Controls.Add(Me.dclDateAsAt)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkAssetSummary)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 208)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblInfo.Location = New System.Drawing.Point(210, 20)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(0, 14)
        Me.LblInfo.TabIndex = 16
        '
        'chkIncludeNotes
        '
        Me.chkIncludeNotes.AutoSize = True
        Me.chkIncludeNotes.Location = New System.Drawing.Point(143, 158)
        Me.chkIncludeNotes.Name = "chkIncludeNotes"
        Me.chkIncludeNotes.Size = New System.Drawing.Size(132, 17)
        Me.chkIncludeNotes.TabIndex = 5
        Me.chkIncludeNotes.Text = "Include account notes"
        Me.chkIncludeNotes.UseVisualStyleBackColor = True
        '
        'CmbAssetClassSummary
        '
        Me.CmbAssetClassSummary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAssetClassSummary.FormattingEnabled = True
        Me.CmbAssetClassSummary.Location = New System.Drawing.Point(143, 85)
        Me.CmbAssetClassSummary.Name = "CmbAssetClassSummary"
        Me.CmbAssetClassSummary.Size = New System.Drawing.Size(181, 21)
        Me.CmbAssetClassSummary.TabIndex = 2
        '
        'cmbAssetsToInclude
        '
        Me.cmbAssetsToInclude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetsToInclude.FormattingEnabled = True
        Me.cmbAssetsToInclude.Items.AddRange(New Object() {"-- Select --", "All Assets", "Physical Assets Only", "Financial Assets Only"})
        Me.cmbAssetsToInclude.Location = New System.Drawing.Point(143, 60)
        Me.cmbAssetsToInclude.Name = "cmbAssetsToInclude"
        Me.cmbAssetsToInclude.Size = New System.Drawing.Size(181, 21)
        Me.cmbAssetsToInclude.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(51, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Asset Class(es):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Assets to Include:"
        '
        'btnGenerateAssetSummary
        '
        Me.btnGenerateAssetSummary.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateAssetSummary.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateAssetSummary.Location = New System.Drawing.Point(143, 180)
        Me.btnGenerateAssetSummary.Name = "btnGenerateAssetSummary"
        Me.btnGenerateAssetSummary.Size = New System.Drawing.Size(219, 23)
        Me.btnGenerateAssetSummary.TabIndex = 6
        Me.btnGenerateAssetSummary.Text = "Generate Asset Summary Report"
        Me.btnGenerateAssetSummary.UseVisualStyleBackColor = True
        '
        'ChkIncludeCashSummary
        '
        Me.ChkIncludeCashSummary.AutoSize = True
        Me.ChkIncludeCashSummary.Location = New System.Drawing.Point(143, 137)
        Me.ChkIncludeCashSummary.Name = "ChkIncludeCashSummary"
        Me.ChkIncludeCashSummary.Size = New System.Drawing.Size(190, 17)
        Me.ChkIncludeCashSummary.TabIndex = 4
        Me.ChkIncludeCashSummary.Text = "Include Cash with Financial Assets"
        Me.ChkIncludeCashSummary.UseVisualStyleBackColor = True
        '
        'dclDateAsAt
        '
        Me.dclDateAsAt.DateValue = New Date(CType(0, Long))
        Me.dclDateAsAt.Location = New System.Drawing.Point(143, 110)
        Me.dclDateAsAt.Name = "dclDateAsAt"
        Me.dclDateAsAt.ReadOnly = False
        Me.dclDateAsAt.SeparatorCharacter = "/"
        Me.dclDateAsAt.Size = New System.Drawing.Size(128, 24)
        Me.dclDateAsAt.TabIndex = 3
        Me.dclDateAsAt.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Report as at:"
        '
        'chkAssetSummary
        '
        Me.chkAssetSummary.AutoSize = True
        Me.chkAssetSummary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAssetSummary.Location = New System.Drawing.Point(15, 19)
        Me.chkAssetSummary.Name = "chkAssetSummary"
        Me.chkAssetSummary.Size = New System.Drawing.Size(121, 18)
        Me.chkAssetSummary.TabIndex = 0
        Me.chkAssetSummary.Text = "Asset Summary"
        Me.chkAssetSummary.UseVisualStyleBackColor = True
        '
        'AssetSummaryPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AssetSummaryPanel"
        Me.Size = New System.Drawing.Size(900, 217)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAssetSummary As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerateAssetSummary As System.Windows.Forms.Button
    Friend WithEvents ChkIncludeCashSummary As System.Windows.Forms.CheckBox
    Friend WithEvents dclDateAsAt As DateControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeNotes As System.Windows.Forms.CheckBox
    Friend WithEvents CmbAssetClassSummary As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAssetsToInclude As System.Windows.Forms.ComboBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label

End Class
