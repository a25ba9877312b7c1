<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclCorporateActionsPanelSMALL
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lnklblCapitalReturns = New System.Windows.Forms.LinkLabel
        Me.lnklblDemergers = New System.Windows.Forms.LinkLabel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lnklblSplitsandConsolidations = New System.Windows.Forms.LinkLabel
        Me.lnklblScripforScripRollovers = New System.Windows.Forms.LinkLabel
        Me.lnklblBonusUnits = New System.Windows.Forms.LinkLabel
        Me.lnklblBack = New System.Windows.Forms.LinkLabel
        Me.pbxBack = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(33, 200)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox4.TabIndex = 98
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(33, 161)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox5.TabIndex = 97
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'lnklblCapitalReturns
        '
        Me.lnklblCapitalReturns.AutoSize = True
        Me.lnklblCapitalReturns.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCapitalReturns.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCapitalReturns.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblCapitalReturns.Location = New System.Drawing.Point(126, 183)
        Me.lnklblCapitalReturns.Name = "lnklblCapitalReturns"
        Me.lnklblCapitalReturns.Size = New System.Drawing.Size(102, 14)
        Me.lnklblCapitalReturns.TabIndex = 4
        Me.lnklblCapitalReturns.TabStop = True
        Me.lnklblCapitalReturns.Text = "Capital Returns"
        '
        'lnklblDemergers
        '
        Me.lnklblDemergers.AutoSize = True
        Me.lnklblDemergers.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblDemergers.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblDemergers.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblDemergers.Location = New System.Drawing.Point(126, 144)
        Me.lnklblDemergers.Name = "lnklblDemergers"
        Me.lnklblDemergers.Size = New System.Drawing.Size(143, 14)
        Me.lnklblDemergers.TabIndex = 3
        Me.lnklblDemergers.TabStop = True
        Me.lnklblDemergers.Text = "Demergers (Spin-Offs)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(33, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox7.TabIndex = 94
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(33, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox6.TabIndex = 93
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'lnklblSplitsandConsolidations
        '
        Me.lnklblSplitsandConsolidations.AutoSize = True
        Me.lnklblSplitsandConsolidations.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblSplitsandConsolidations.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblSplitsandConsolidations.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblSplitsandConsolidations.Location = New System.Drawing.Point(126, 105)
        Me.lnklblSplitsandConsolidations.Name = "lnklblSplitsandConsolidations"
        Me.lnklblSplitsandConsolidations.Size = New System.Drawing.Size(162, 14)
        Me.lnklblSplitsandConsolidations.TabIndex = 2
        Me.lnklblSplitsandConsolidations.TabStop = True
        Me.lnklblSplitsandConsolidations.Text = "Splits and Consolidations"
        '
        'lnklblScripforScripRollovers
        '
        Me.lnklblScripforScripRollovers.AutoSize = True
        Me.lnklblScripforScripRollovers.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblScripforScripRollovers.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblScripforScripRollovers.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblScripforScripRollovers.Location = New System.Drawing.Point(126, 66)
        Me.lnklblScripforScripRollovers.Name = "lnklblScripforScripRollovers"
        Me.lnklblScripforScripRollovers.Size = New System.Drawing.Size(153, 14)
        Me.lnklblScripforScripRollovers.TabIndex = 1
        Me.lnklblScripforScripRollovers.TabStop = True
        Me.lnklblScripforScripRollovers.Text = "Scrip for Scrip Rollovers"
        '
        'lnklblBonusUnits
        '
        Me.lnklblBonusUnits.AutoSize = True
        Me.lnklblBonusUnits.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBonusUnits.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBonusUnits.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblBonusUnits.Location = New System.Drawing.Point(126, 27)
        Me.lnklblBonusUnits.Name = "lnklblBonusUnits"
        Me.lnklblBonusUnits.Size = New System.Drawing.Size(80, 14)
        Me.lnklblBonusUnits.TabIndex = 0
        Me.lnklblBonusUnits.TabStop = True
        Me.lnklblBonusUnits.Text = "Bonus Units"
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
        Me.pbxBack.TabIndex = 101
        Me.pbxBack.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 15)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Corporate Actions"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.My.Resources.Resources.ccomponentcommerce_payments
        Me.PictureBox1.Location = New System.Drawing.Point(33, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(53, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 99
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(129, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 2)
        Me.GroupBox2.TabIndex = 103
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'UclCorporateActionsPanelSMALL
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
        Me.Controls.Add(Me.lnklblCapitalReturns)
        Me.Controls.Add(Me.lnklblDemergers)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.lnklblSplitsandConsolidations)
        Me.Controls.Add(Me.lnklblScripforScripRollovers)
        Me.Controls.Add(Me.lnklblBonusUnits)
        Me.Name = "UclCorporateActionsPanelSMALL"
        Me.Size = New System.Drawing.Size(668, 252)
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblCapitalReturns As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblDemergers As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblSplitsandConsolidations As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblScripforScripRollovers As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBonusUnits As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents pbxBack As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

End Class
