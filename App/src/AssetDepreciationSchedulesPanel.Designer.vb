<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetDepreciationSchedulesPanel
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnGenerateAssetSummary = New System.Windows.Forms.Button
        Me.chkIncludeNonDep = New System.Windows.Forms.CheckBox
        Me.chkDepreciationSchedule = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnGenerateAssetSummary)
        Me.GroupBox1.Controls.Add(Me.chkIncludeNonDep)
        Me.GroupBox1.Controls.Add(Me.chkDepreciationSchedule)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 109)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnGenerateAssetSummary
        '
        Me.btnGenerateAssetSummary.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateAssetSummary.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateAssetSummary.Location = New System.Drawing.Point(143, 75)
        Me.btnGenerateAssetSummary.Name = "btnGenerateAssetSummary"
        Me.btnGenerateAssetSummary.Size = New System.Drawing.Size(247, 25)
        Me.btnGenerateAssetSummary.TabIndex = 2
        Me.btnGenerateAssetSummary.Text = "       Generate Depreciation Schedules Report"
        Me.btnGenerateAssetSummary.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateAssetSummary.UseVisualStyleBackColor = True
        '
        'chkIncludeNonDep
        '
        Me.chkIncludeNonDep.AutoSize = True
        Me.chkIncludeNonDep.Location = New System.Drawing.Point(143, 44)
        Me.chkIncludeNonDep.Name = "chkIncludeNonDep"
        Me.chkIncludeNonDep.Size = New System.Drawing.Size(293, 17)
        Me.chkIncludeNonDep.TabIndex = 1
        Me.chkIncludeNonDep.Text = "Include physical assets with no Depreciation Schedules?"
        Me.chkIncludeNonDep.UseVisualStyleBackColor = True
        '
        'chkDepreciationSchedule
        '
        Me.chkDepreciationSchedule.AutoSize = True
        Me.chkDepreciationSchedule.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDepreciationSchedule.Location = New System.Drawing.Point(15, 19)
        Me.chkDepreciationSchedule.Name = "chkDepreciationSchedule"
        Me.chkDepreciationSchedule.Size = New System.Drawing.Size(168, 18)
        Me.chkDepreciationSchedule.TabIndex = 0
        Me.chkDepreciationSchedule.Text = "Depreciation Schedules"
        Me.chkDepreciationSchedule.UseVisualStyleBackColor = True
        '
        'AssetDepreciationSchedulesPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AssetDepreciationSchedulesPanel"
        Me.Size = New System.Drawing.Size(900, 121)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDepreciationSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerateAssetSummary As System.Windows.Forms.Button
    Friend WithEvents chkIncludeNonDep As System.Windows.Forms.CheckBox

End Class
