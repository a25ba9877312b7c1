<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclManageAssetsPanelSMALL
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnklblSellFinAssets = New System.Windows.Forms.LinkLabel
        Me.lnklblSellPhysAssets = New System.Windows.Forms.LinkLabel
        Me.lnklblAddPhysAsset = New System.Windows.Forms.LinkLabel
        Me.lnklblAddFinAssets = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lnklblCorporateActions = New System.Windows.Forms.LinkLabel
        Me.lnklblProcessDepreciation = New System.Windows.Forms.LinkLabel
        Me.lnklblAssetRevaluations = New System.Windows.Forms.LinkLabel
        Me.lnklblBack = New System.Windows.Forms.LinkLabel
        Me.pbxBack = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.My.Resources.Resources.Chart_Bar_Trend_111
        Me.PictureBox1.Location = New System.Drawing.Point(32, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(53, 50)
        Me.PictureBox1.TabIndex = 82
        Me.PictureBox1.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(32, 161)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox7.TabIndex = 81
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(32, 122)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox6.TabIndex = 80
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(32, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox3.TabIndex = 79
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(129, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 2)
        Me.GroupBox2.TabIndex = 78
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'lnklblSellFinAssets
        '
        Me.lnklblSellFinAssets.AutoSize = True
        Me.lnklblSellFinAssets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblSellFinAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblSellFinAssets.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblSellFinAssets.Location = New System.Drawing.Point(126, 144)
        Me.lnklblSellFinAssets.Name = "lnklblSellFinAssets"
        Me.lnklblSellFinAssets.Size = New System.Drawing.Size(127, 14)
        Me.lnklblSellFinAssets.TabIndex = 3
        Me.lnklblSellFinAssets.TabStop = True
        Me.lnklblSellFinAssets.Text = "Sell Financial Assets"
        '
        'lnklblSellPhysAssets
        '
        Me.lnklblSellPhysAssets.AutoSize = True
        Me.lnklblSellPhysAssets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblSellPhysAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblSellPhysAssets.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblSellPhysAssets.Location = New System.Drawing.Point(126, 105)
        Me.lnklblSellPhysAssets.Name = "lnklblSellPhysAssets"
        Me.lnklblSellPhysAssets.Size = New System.Drawing.Size(124, 14)
        Me.lnklblSellPhysAssets.TabIndex = 2
        Me.lnklblSellPhysAssets.TabStop = True
        Me.lnklblSellPhysAssets.Text = "Sell Physical Assets"
        '
        'lnklblAddPhysAsset
        '
        Me.lnklblAddPhysAsset.AutoSize = True
        Me.lnklblAddPhysAsset.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAddPhysAsset.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAddPhysAsset.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblAddPhysAsset.Location = New System.Drawing.Point(126, 27)
        Me.lnklblAddPhysAsset.Name = "lnklblAddPhysAsset"
        Me.lnklblAddPhysAsset.Size = New System.Drawing.Size(197, 14)
        Me.lnklblAddPhysAsset.TabIndex = 0
        Me.lnklblAddPhysAsset.TabStop = True
        Me.lnklblAddPhysAsset.Text = "Add or Manage Physical Assets"
        Me.lnklblAddPhysAsset.UseMnemonic = False
        '
        'lnklblAddFinAssets
        '
        Me.lnklblAddFinAssets.AutoSize = True
        Me.lnklblAddFinAssets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAddFinAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAddFinAssets.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblAddFinAssets.Location = New System.Drawing.Point(126, 66)
        Me.lnklblAddFinAssets.Name = "lnklblAddFinAssets"
        Me.lnklblAddFinAssets.Size = New System.Drawing.Size(200, 14)
        Me.lnklblAddFinAssets.TabIndex = 1
        Me.lnklblAddFinAssets.TabStop = True
        Me.lnklblAddFinAssets.Text = "Add or Manage Financial Assets"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 15)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Manage Assets"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(32, 278)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox1.TabIndex = 89
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(32, 239)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox4.TabIndex = 88
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(32, 200)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox5.TabIndex = 87
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'lnklblCorporateActions
        '
        Me.lnklblCorporateActions.AutoSize = True
        Me.lnklblCorporateActions.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCorporateActions.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCorporateActions.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblCorporateActions.Location = New System.Drawing.Point(126, 261)
        Me.lnklblCorporateActions.Name = "lnklblCorporateActions"
        Me.lnklblCorporateActions.Size = New System.Drawing.Size(119, 14)
        Me.lnklblCorporateActions.TabIndex = 6
        Me.lnklblCorporateActions.TabStop = True
        Me.lnklblCorporateActions.Text = "Corporate Actions"
        '
        'lnklblProcessDepreciation
        '
        Me.lnklblProcessDepreciation.AutoSize = True
        Me.lnklblProcessDepreciation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblProcessDepreciation.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblProcessDepreciation.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblProcessDepreciation.Location = New System.Drawing.Point(126, 222)
        Me.lnklblProcessDepreciation.Name = "lnklblProcessDepreciation"
        Me.lnklblProcessDepreciation.Size = New System.Drawing.Size(134, 14)
        Me.lnklblProcessDepreciation.TabIndex = 5
        Me.lnklblProcessDepreciation.TabStop = True
        Me.lnklblProcessDepreciation.Text = "Process Depreciation"
        '
        'lnklblAssetRevaluations
        '
        Me.lnklblAssetRevaluations.AutoSize = True
        Me.lnklblAssetRevaluations.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAssetRevaluations.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAssetRevaluations.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblAssetRevaluations.Location = New System.Drawing.Point(126, 183)
        Me.lnklblAssetRevaluations.Name = "lnklblAssetRevaluations"
        Me.lnklblAssetRevaluations.Size = New System.Drawing.Size(124, 14)
        Me.lnklblAssetRevaluations.TabIndex = 4
        Me.lnklblAssetRevaluations.TabStop = True
        Me.lnklblAssetRevaluations.Text = "Asset Revaluations"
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
        Me.lnklblBack.TabIndex = 92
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
        Me.pbxBack.TabIndex = 102
        Me.pbxBack.TabStop = False
        '
        'UclManageAssetsPanelSMALL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pbxBack)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lnklblCorporateActions)
        Me.Controls.Add(Me.lnklblProcessDepreciation)
        Me.Controls.Add(Me.lnklblAssetRevaluations)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lnklblSellFinAssets)
        Me.Controls.Add(Me.lnklblSellPhysAssets)
        Me.Controls.Add(Me.lnklblAddPhysAsset)
        Me.Controls.Add(Me.lnklblAddFinAssets)
        Me.Name = "UclManageAssetsPanelSMALL"
        Me.Size = New System.Drawing.Size(668, 252)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblSellFinAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblSellPhysAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblAddPhysAsset As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblAddFinAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblCorporateActions As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblProcessDepreciation As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblAssetRevaluations As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents pbxBack As System.Windows.Forms.PictureBox

End Class
