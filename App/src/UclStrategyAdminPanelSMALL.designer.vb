<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclStrategyAdminPanelSMALL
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnklblBack = New System.Windows.Forms.LinkLabel
        Me.pbxBack = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lnklblMinutes = New System.Windows.Forms.LinkLabel
        Me.lnklblCompareGICStoActual = New System.Windows.Forms.LinkLabel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lnklblGICSTargets = New System.Windows.Forms.LinkLabel
        Me.lnklblCompareTargetstoActual = New System.Windows.Forms.LinkLabel
        Me.lnklblDefineAssetAllocations = New System.Windows.Forms.LinkLabel
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(129, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(316, 2)
        Me.GroupBox2.TabIndex = 145
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'lnklblBack
        '
        Me.lnklblBack.AutoSize = True
        Me.lnklblBack.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBack.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBack.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblBack.Location = New System.Drawing.Point(590, 224)
        Me.lnklblBack.Name = "lnklblBack"
        Me.lnklblBack.Size = New System.Drawing.Size(41, 17)
        Me.lnklblBack.TabIndex = 5
        Me.lnklblBack.TabStop = True
        Me.lnklblBack.Text = "BACK"
        '
        'pbxBack
        '
        Me.pbxBack.Image = Global.My.Resources.Resources.Navigation_Green_Left
        Me.pbxBack.Location = New System.Drawing.Point(570, 224)
        Me.pbxBack.Name = "pbxBack"
        Me.pbxBack.Size = New System.Drawing.Size(20, 17)
        Me.pbxBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxBack.TabIndex = 143
        Me.pbxBack.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 15)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "Strategy and Administration"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.My.Resources.Resources.User_Business_Male_3
        Me.PictureBox1.Location = New System.Drawing.Point(33, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(53, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 141
        Me.PictureBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(33, 200)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(412, 2)
        Me.GroupBox4.TabIndex = 140
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(33, 161)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(412, 2)
        Me.GroupBox5.TabIndex = 139
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'lnklblMinutes
        '
        Me.lnklblMinutes.AutoSize = True
        Me.lnklblMinutes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblMinutes.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblMinutes.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblMinutes.Location = New System.Drawing.Point(126, 183)
        Me.lnklblMinutes.Name = "lnklblMinutes"
        Me.lnklblMinutes.Size = New System.Drawing.Size(133, 14)
        Me.lnklblMinutes.TabIndex = 4
        Me.lnklblMinutes.TabStop = True
        Me.lnklblMinutes.Text = "Minutes of Meetings"
        '
        'lnklblCompareGICStoActual
        '
        Me.lnklblCompareGICStoActual.AutoSize = True
        Me.lnklblCompareGICStoActual.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCompareGICStoActual.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCompareGICStoActual.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblCompareGICStoActual.Location = New System.Drawing.Point(126, 144)
        Me.lnklblCompareGICStoActual.Name = "lnklblCompareGICStoActual"
        Me.lnklblCompareGICStoActual.Size = New System.Drawing.Size(286, 14)
        Me.lnklblCompareGICStoActual.TabIndex = 3
        Me.lnklblCompareGICStoActual.TabStop = True
        Me.lnklblCompareGICStoActual.Text = "Compare GICS Targets to Actual Investments"
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(33, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(412, 2)
        Me.GroupBox7.TabIndex = 136
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(33, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(412, 2)
        Me.GroupBox6.TabIndex = 135
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'lnklblGICSTargets
        '
        Me.lnklblGICSTargets.AutoSize = True
        Me.lnklblGICSTargets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblGICSTargets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblGICSTargets.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblGICSTargets.Location = New System.Drawing.Point(126, 105)
        Me.lnklblGICSTargets.Name = "lnklblGICSTargets"
        Me.lnklblGICSTargets.Size = New System.Drawing.Size(194, 14)
        Me.lnklblGICSTargets.TabIndex = 2
        Me.lnklblGICSTargets.TabStop = True
        Me.lnklblGICSTargets.Text = "Define GICS Allocation Targets"
        '
        'lnklblCompareTargetstoActual
        '
        Me.lnklblCompareTargetstoActual.AutoSize = True
        Me.lnklblCompareTargetstoActual.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCompareTargetstoActual.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCompareTargetstoActual.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblCompareTargetstoActual.Location = New System.Drawing.Point(126, 66)
        Me.lnklblCompareTargetstoActual.Name = "lnklblCompareTargetstoActual"
        Me.lnklblCompareTargetstoActual.Size = New System.Drawing.Size(318, 14)
        Me.lnklblCompareTargetstoActual.TabIndex = 1
        Me.lnklblCompareTargetstoActual.TabStop = True
        Me.lnklblCompareTargetstoActual.Text = "Compare Allocation Targets to Actual Investments"
        '
        'lnklblDefineAssetAllocations
        '
        Me.lnklblDefineAssetAllocations.AutoSize = True
        Me.lnklblDefineAssetAllocations.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblDefineAssetAllocations.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblDefineAssetAllocations.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblDefineAssetAllocations.Location = New System.Drawing.Point(126, 27)
        Me.lnklblDefineAssetAllocations.Name = "lnklblDefineAssetAllocations"
        Me.lnklblDefineAssetAllocations.Size = New System.Drawing.Size(199, 14)
        Me.lnklblDefineAssetAllocations.TabIndex = 0
        Me.lnklblDefineAssetAllocations.TabStop = True
        Me.lnklblDefineAssetAllocations.Text = "Define Asset Allocation Targets"
        '
        'UclStrategyAdminPanelSMALL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.pbxBack)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lnklblMinutes)
        Me.Controls.Add(Me.lnklblCompareGICStoActual)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.lnklblGICSTargets)
        Me.Controls.Add(Me.lnklblCompareTargetstoActual)
        Me.Controls.Add(Me.lnklblDefineAssetAllocations)
        Me.Name = "UclStrategyAdminPanelSMALL"
        Me.Size = New System.Drawing.Size(668, 252)
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents pbxBack As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblMinutes As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCompareGICStoActual As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblGICSTargets As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCompareTargetstoActual As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblDefineAssetAllocations As System.Windows.Forms.LinkLabel

End Class
