<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MiddlePanel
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
        Me.pnlCentre = New System.Windows.Forms.Panel
        Me.btnTargets = New System.Windows.Forms.Button
        Me.btnManageAssets = New System.Windows.Forms.Button
        Me.btnManageCash = New System.Windows.Forms.Button
        Me.btnReportingAndAnalysis = New System.Windows.Forms.Button
        Me.btnSetupCustomize = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'pnlCentre
        '
        Me.pnlCentre.Location = New System.Drawing.Point(0, 61)
        Me.pnlCentre.Name = "pnlCentre"
        Me.pnlCentre.Size = New System.Drawing.Size(607, 444)
        Me.pnlCentre.TabIndex = 5
        '
        'btnTargets
        '
        Me.btnTargets.BackColor = System.Drawing.SystemColors.Control
        Me.btnTargets.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTargets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTargets.Location = New System.Drawing.Point(0, 0)
        Me.btnTargets.Name = "btnTargets"
        Me.btnTargets.Size = New System.Drawing.Size(120, 66)
        Me.btnTargets.TabIndex = 0
        Me.btnTargets.Text = "Targets && Planning"
        Me.btnTargets.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnTargets.UseVisualStyleBackColor = False
        '
        'btnManageAssets
        '
        Me.btnManageAssets.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnManageAssets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnManageAssets.Location = New System.Drawing.Point(121, 0)
        Me.btnManageAssets.Name = "btnManageAssets"
        Me.btnManageAssets.Size = New System.Drawing.Size(120, 66)
        Me.btnManageAssets.TabIndex = 1
        Me.btnManageAssets.Text = "Manage Assets"
        Me.btnManageAssets.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnManageAssets.UseVisualStyleBackColor = True
        '
        'btnManageCash
        '
        Me.btnManageCash.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnManageCash.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnManageCash.Location = New System.Drawing.Point(242, 0)
        Me.btnManageCash.Name = "btnManageCash"
        Me.btnManageCash.Size = New System.Drawing.Size(120, 66)
        Me.btnManageCash.TabIndex = 2
        Me.btnManageCash.Text = "Manage Cash"
        Me.btnManageCash.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnManageCash.UseVisualStyleBackColor = True
        '
        'btnReportingAndAnalysis
        '
        Me.btnReportingAndAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReportingAndAnalysis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportingAndAnalysis.Location = New System.Drawing.Point(363, 0)
        Me.btnReportingAndAnalysis.Name = "btnReportingAndAnalysis"
        Me.btnReportingAndAnalysis.Size = New System.Drawing.Size(120, 66)
        Me.btnReportingAndAnalysis.TabIndex = 3
        Me.btnReportingAndAnalysis.Text = "Reporting && Analysis"
        Me.btnReportingAndAnalysis.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnReportingAndAnalysis.UseVisualStyleBackColor = True
        '
        'btnSetupCustomize
        '
        Me.btnSetupCustomize.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSetupCustomize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetupCustomize.Location = New System.Drawing.Point(484, 0)
        Me.btnSetupCustomize.Name = "btnSetupCustomize"
        Me.btnSetupCustomize.Size = New System.Drawing.Size(120, 66)
        Me.btnSetupCustomize.TabIndex = 4
        Me.btnSetupCustomize.Text = "Setup && Customization"
        Me.btnSetupCustomize.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnSetupCustomize.UseVisualStyleBackColor = True
        '
        'MiddlePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlCentre)
        Me.Controls.Add(Me.btnSetupCustomize)
        Me.Controls.Add(Me.btnReportingAndAnalysis)
        Me.Controls.Add(Me.btnManageCash)
        Me.Controls.Add(Me.btnManageAssets)
        Me.Controls.Add(Me.btnTargets)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "MiddlePanel"
        Me.Size = New System.Drawing.Size(607, 505)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCentre As System.Windows.Forms.Panel
    Friend WithEvents btnTargets As System.Windows.Forms.Button
    Friend WithEvents btnManageAssets As System.Windows.Forms.Button
    Friend WithEvents btnManageCash As System.Windows.Forms.Button
    Friend WithEvents btnReportingAndAnalysis As System.Windows.Forms.Button
    Friend WithEvents btnSetupCustomize As System.Windows.Forms.Button

End Class
