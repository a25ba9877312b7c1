<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetListingWithYieldsPanel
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
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnGenerateAssetMovementReport = New System.Windows.Forms.Button
        Me.ChkIncludeCashSummary = New System.Windows.Forms.CheckBox
        Me.DclEnd = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.DclStart = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkAssetListingWithYields = New System.Windows.Forms.CheckBox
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
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnGenerateAssetMovementReport)
        Me.GroupBox1.Controls.Add(Me.ChkIncludeCashSummary)
        Me.GroupBox1.Controls.Add(Me.DclEnd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DclStart)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkAssetListingWithYields)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 225)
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
        Me.LblInfo.TabIndex = 31
        '
        'chkIncludeNotes
        '
        Me.chkIncludeNotes.AutoSize = True
        Me.chkIncludeNotes.Location = New System.Drawing.Point(143, 174)
        Me.chkIncludeNotes.Name = "chkIncludeNotes"
        Me.chkIncludeNotes.Size = New System.Drawing.Size(132, 17)
        Me.chkIncludeNotes.TabIndex = 6
        Me.chkIncludeNotes.Text = "Include account notes"
        Me.chkIncludeNotes.UseVisualStyleBackColor = True
        '
        'CmbAssetClassSummary
        '
        Me.CmbAssetClassSummary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAssetClassSummary.FormattingEnabled = True
        Me.CmbAssetClassSummary.Location = New System.Drawing.Point(143, 94)
        Me.CmbAssetClassSummary.Name = "CmbAssetClassSummary"
        Me.CmbAssetClassSummary.Size = New System.Drawing.Size(181, 21)
        Me.CmbAssetClassSummary.TabIndex = 2
        '
        'cmbAssetsToInclude
        '
        Me.cmbAssetsToInclude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetsToInclude.FormattingEnabled = True
        Me.cmbAssetsToInclude.Items.AddRange(New Object() {"-- Select --", "All Assets", "Physical Assets Only", "Financial Assets Only"})
        Me.cmbAssetsToInclude.Location = New System.Drawing.Point(143, 69)
        Me.cmbAssetsToInclude.Name = "cmbAssetsToInclude"
        Me.cmbAssetsToInclude.Size = New System.Drawing.Size(181, 21)
        Me.cmbAssetsToInclude.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Asset Class(es):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Assets to Include:"
        '
        'btnGenerateAssetMovementReport
        '
        Me.btnGenerateAssetMovementReport.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateAssetMovementReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateAssetMovementReport.Location = New System.Drawing.Point(143, 195)
        Me.btnGenerateAssetMovementReport.Name = "btnGenerateAssetMovementReport"
        Me.btnGenerateAssetMovementReport.Size = New System.Drawing.Size(219, 23)
        Me.btnGenerateAssetMovementReport.TabIndex = 7
        Me.btnGenerateAssetMovementReport.Text = "Generate Asset Yield Report"
        Me.btnGenerateAssetMovementReport.UseVisualStyleBackColor = True
        '
        'ChkIncludeCashSummary
        '
        Me.ChkIncludeCashSummary.AutoSize = True
        Me.ChkIncludeCashSummary.Location = New System.Drawing.Point(143, 151)
        Me.ChkIncludeCashSummary.Name = "ChkIncludeCashSummary"
        Me.ChkIncludeCashSummary.Size = New System.Drawing.Size(187, 17)
        Me.ChkIncludeCashSummary.TabIndex = 5
        Me.ChkIncludeCashSummary.Text = "Include Cash with financial assets"
        Me.ChkIncludeCashSummary.UseVisualStyleBackColor = True
        '
        'DclEnd
        '
        Me.DclEnd.DateValue = New Date(CType(0, Long))
        Me.DclEnd.Location = New System.Drawing.Point(297, 120)
        Me.DclEnd.Name = "DclEnd"
        Me.DclEnd.ReadOnly = False
        Me.DclEnd.SeparatorCharacter = "/"
        Me.DclEnd.Size = New System.Drawing.Size(128, 24)
        Me.DclEnd.TabIndex = 4
        Me.DclEnd.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "to:"
        '
        'DclStart
        '
        Me.DclStart.DateValue = New Date(CType(0, Long))
        Me.DclStart.Location = New System.Drawing.Point(143, 120)
        Me.DclStart.Name = "DclStart"
        Me.DclStart.ReadOnly = False
        Me.DclStart.SeparatorCharacter = "/"
        Me.DclStart.Size = New System.Drawing.Size(128, 24)
        Me.DclStart.TabIndex = 3
        Me.DclStart.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(70, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Date range:"
        '
        'chkAssetListingWithYields
        '
        Me.chkAssetListingWithYields.AutoSize = True
        Me.chkAssetListingWithYields.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAssetListingWithYields.Location = New System.Drawing.Point(15, 19)
        Me.chkAssetListingWithYields.Name = "chkAssetListingWithYields"
        Me.chkAssetListingWithYields.Size = New System.Drawing.Size(175, 18)
        Me.chkAssetListingWithYields.TabIndex = 0
        Me.chkAssetListingWithYields.Text = "Asset Listing with Yields"
        Me.chkAssetListingWithYields.UseVisualStyleBackColor = True
        '
        'AssetListingWithYieldsPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AssetListingWithYieldsPanel"
        Me.Size = New System.Drawing.Size(900, 231)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAssetListingWithYields As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeNotes As System.Windows.Forms.CheckBox
    Friend WithEvents CmbAssetClassSummary As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAssetsToInclude As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnGenerateAssetMovementReport As System.Windows.Forms.Button
    Friend WithEvents ChkIncludeCashSummary As System.Windows.Forms.CheckBox
    Friend WithEvents DclEnd As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DclStart As DateControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblInfo As System.Windows.Forms.Label

End Class
