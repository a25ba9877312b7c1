<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FinancialAssetUtilitiesPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkScripForScripRollover As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkBonusUnits As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkSplit As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkCapitalReturn As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBack As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lnkScripForScripRollover = New System.Windows.Forms.LinkLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnkBonusUnits = New System.Windows.Forms.LinkLabel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lnkSplit = New System.Windows.Forms.LinkLabel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lnkCapitalReturn = New System.Windows.Forms.LinkLabel
        Me.lnkBack = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(41, 155)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        '
        'lnkScripForScripRollover
        '
        Me.lnkScripForScripRollover.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkScripForScripRollover.AutoSize = True
        Me.lnkScripForScripRollover.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkScripForScripRollover.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkScripForScripRollover.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkScripForScripRollover.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkScripForScripRollover.Location = New System.Drawing.Point(91, 125)
        Me.lnkScripForScripRollover.Name = "lnkScripForScripRollover"
        Me.lnkScripForScripRollover.Size = New System.Drawing.Size(249, 27)
        Me.lnkScripForScripRollover.TabIndex = 1
        Me.lnkScripForScripRollover.TabStop = True
        Me.lnkScripForScripRollover.Text = "Scrip for Scrip Rollover"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(41, 85)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        '
        'lnkBonusUnits
        '
        Me.lnkBonusUnits.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkBonusUnits.AutoSize = True
        Me.lnkBonusUnits.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBonusUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkBonusUnits.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkBonusUnits.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkBonusUnits.Location = New System.Drawing.Point(91, 55)
        Me.lnkBonusUnits.Name = "lnkBonusUnits"
        Me.lnkBonusUnits.Size = New System.Drawing.Size(130, 27)
        Me.lnkBonusUnits.TabIndex = 0
        Me.lnkBonusUnits.TabStop = True
        Me.lnkBonusUnits.Text = "Bonus Units"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(41, 225)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox3.TabIndex = 35
        Me.GroupBox3.TabStop = False
        '
        'lnkSplit
        '
        Me.lnkSplit.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkSplit.AutoSize = True
        Me.lnkSplit.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSplit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkSplit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSplit.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkSplit.Location = New System.Drawing.Point(91, 195)
        Me.lnkSplit.Name = "lnkSplit"
        Me.lnkSplit.Size = New System.Drawing.Size(213, 27)
        Me.lnkSplit.TabIndex = 2
        Me.lnkSplit.TabStop = True
        Me.lnkSplit.Text = "Split / Consolidation"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(41, 295)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        '
        'lnkCapitalReturn
        '
        Me.lnkCapitalReturn.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkCapitalReturn.AutoSize = True
        Me.lnkCapitalReturn.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCapitalReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkCapitalReturn.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkCapitalReturn.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkCapitalReturn.Location = New System.Drawing.Point(91, 265)
        Me.lnkCapitalReturn.Name = "lnkCapitalReturn"
        Me.lnkCapitalReturn.Size = New System.Drawing.Size(158, 27)
        Me.lnkCapitalReturn.TabIndex = 3
        Me.lnkCapitalReturn.TabStop = True
        Me.lnkCapitalReturn.Text = "Capital Return"
        '
        'lnkBack
        '
        Me.lnkBack.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkBack.AutoSize = True
        Me.lnkBack.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkBack.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkBack.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkBack.Location = New System.Drawing.Point(500, 480)
        Me.lnkBack.Name = "lnkBack"
        Me.lnkBack.Size = New System.Drawing.Size(89, 27)
        Me.lnkBack.TabIndex = 4
        Me.lnkBack.TabStop = True
        Me.lnkBack.Text = " < Back"
        Me.lnkBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FinancialAssetUtilitiesPanel
        '
        Me.AccessibleDescription = "Financial Asset Utilities"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.lnkBack)
        Me.Controls.Add(Me.lnkCapitalReturn)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lnkSplit)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnkScripForScripRollover)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lnkBonusUnits)
        Me.Name = "FinancialAssetUtilitiesPanel"
        Me.Size = New System.Drawing.Size(620, 520)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
