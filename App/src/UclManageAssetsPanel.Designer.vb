<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclManageAssetsPanel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UclManageAssetsPanel))
        Me.lnklblSellPhysicalAssets = New System.Windows.Forms.LinkLabel
        Me.lnklblAssetReval = New System.Windows.Forms.LinkLabel
        Me.lnklblProcessDepreciation = New System.Windows.Forms.LinkLabel
        Me.lnklblCorporateActions = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnklblAddManagePhysicalAssets = New System.Windows.Forms.LinkLabel
        Me.lnklblBack = New System.Windows.Forms.LinkLabel
        Me.lnklblSellFinancialAssets = New System.Windows.Forms.LinkLabel
        Me.lnklblAddManageFinancialAssets = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnklblSellPhysicalAssets
        '
        Me.lnklblSellPhysicalAssets.AutoSize = True
        Me.lnklblSellPhysicalAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblSellPhysicalAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblSellPhysicalAssets.LinkColor = System.Drawing.Color.Black
        Me.lnklblSellPhysicalAssets.Location = New System.Drawing.Point(202, 211)
        Me.lnklblSellPhysicalAssets.Name = "lnklblSellPhysicalAssets"
        Me.lnklblSellPhysicalAssets.Size = New System.Drawing.Size(175, 24)
        Me.lnklblSellPhysicalAssets.TabIndex = 2
        Me.lnklblSellPhysicalAssets.TabStop = True
        Me.lnklblSellPhysicalAssets.Text = "Sell Physical Assets"
        Me.lnklblSellPhysicalAssets.UseMnemonic = False
        Me.lnklblSellPhysicalAssets.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblAssetReval
        '
        Me.lnklblAssetReval.AutoSize = True
        Me.lnklblAssetReval.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAssetReval.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAssetReval.LinkColor = System.Drawing.Color.Black
        Me.lnklblAssetReval.Location = New System.Drawing.Point(202, 323)
        Me.lnklblAssetReval.Name = "lnklblAssetReval"
        Me.lnklblAssetReval.Size = New System.Drawing.Size(168, 24)
        Me.lnklblAssetReval.TabIndex = 4
        Me.lnklblAssetReval.TabStop = True
        Me.lnklblAssetReval.Text = "Asset Revaluations"
        Me.lnklblAssetReval.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblProcessDepreciation
        '
        Me.lnklblProcessDepreciation.AutoSize = True
        Me.lnklblProcessDepreciation.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblProcessDepreciation.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblProcessDepreciation.LinkColor = System.Drawing.Color.Black
        Me.lnklblProcessDepreciation.Location = New System.Drawing.Point(202, 379)
        Me.lnklblProcessDepreciation.Name = "lnklblProcessDepreciation"
        Me.lnklblProcessDepreciation.Size = New System.Drawing.Size(189, 24)
        Me.lnklblProcessDepreciation.TabIndex = 5
        Me.lnklblProcessDepreciation.TabStop = True
        Me.lnklblProcessDepreciation.Text = "Process Depreciation"
        Me.lnklblProcessDepreciation.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblCorporateActions
        '
        Me.lnklblCorporateActions.AutoSize = True
        Me.lnklblCorporateActions.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCorporateActions.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCorporateActions.LinkColor = System.Drawing.Color.Black
        Me.lnklblCorporateActions.Location = New System.Drawing.Point(202, 435)
        Me.lnklblCorporateActions.Name = "lnklblCorporateActions"
        Me.lnklblCorporateActions.Size = New System.Drawing.Size(160, 24)
        Me.lnklblCorporateActions.TabIndex = 6
        Me.lnklblCorporateActions.TabStop = True
        Me.lnklblCorporateActions.Text = "Corporate Actions"
        Me.lnklblCorporateActions.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 27)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "MANAGING ASSETS"
        '
        'lnklblAddManagePhysicalAssets
        '
        Me.lnklblAddManagePhysicalAssets.AutoSize = True
        Me.lnklblAddManagePhysicalAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAddManagePhysicalAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAddManagePhysicalAssets.LinkColor = System.Drawing.Color.Black
        Me.lnklblAddManagePhysicalAssets.Location = New System.Drawing.Point(202, 99)
        Me.lnklblAddManagePhysicalAssets.Name = "lnklblAddManagePhysicalAssets"
        Me.lnklblAddManagePhysicalAssets.Size = New System.Drawing.Size(275, 24)
        Me.lnklblAddManagePhysicalAssets.TabIndex = 0
        Me.lnklblAddManagePhysicalAssets.TabStop = True
        Me.lnklblAddManagePhysicalAssets.Text = "Add or Manage Physical Assets"
        Me.lnklblAddManagePhysicalAssets.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblBack
        '
        Me.lnklblBack.AutoSize = True
        Me.lnklblBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnklblBack.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBack.LinkColor = System.Drawing.Color.Black
        Me.lnklblBack.Location = New System.Drawing.Point(576, 535)
        Me.lnklblBack.Name = "lnklblBack"
        Me.lnklblBack.Size = New System.Drawing.Size(60, 24)
        Me.lnklblBack.TabIndex = 7
        Me.lnklblBack.TabStop = True
        Me.lnklblBack.Text = "BACK"
        Me.lnklblBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnklblBack.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblSellFinancialAssets
        '
        Me.lnklblSellFinancialAssets.AutoSize = True
        Me.lnklblSellFinancialAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblSellFinancialAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblSellFinancialAssets.LinkColor = System.Drawing.Color.Black
        Me.lnklblSellFinancialAssets.Location = New System.Drawing.Point(202, 267)
        Me.lnklblSellFinancialAssets.Name = "lnklblSellFinancialAssets"
        Me.lnklblSellFinancialAssets.Size = New System.Drawing.Size(182, 24)
        Me.lnklblSellFinancialAssets.TabIndex = 3
        Me.lnklblSellFinancialAssets.TabStop = True
        Me.lnklblSellFinancialAssets.Text = "Sell Financial Assets"
        Me.lnklblSellFinancialAssets.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblAddManageFinancialAssets
        '
        Me.lnklblAddManageFinancialAssets.AutoSize = True
        Me.lnklblAddManageFinancialAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAddManageFinancialAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAddManageFinancialAssets.LinkColor = System.Drawing.Color.Black
        Me.lnklblAddManageFinancialAssets.Location = New System.Drawing.Point(202, 155)
        Me.lnklblAddManageFinancialAssets.Name = "lnklblAddManageFinancialAssets"
        Me.lnklblAddManageFinancialAssets.Size = New System.Drawing.Size(282, 24)
        Me.lnklblAddManageFinancialAssets.TabIndex = 1
        Me.lnklblAddManageFinancialAssets.TabStop = True
        Me.lnklblAddManageFinancialAssets.Text = "Add or Manage Financial Assets"
        Me.lnklblAddManageFinancialAssets.VisitedLinkColor = System.Drawing.Color.Black
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 2)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(176, 138)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(421, 2)
        Me.GroupBox6.TabIndex = 41
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(84, 194)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(84, 306)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox4.TabIndex = 44
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(84, 250)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox5.TabIndex = 45
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(84, 362)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox7.TabIndex = 46
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(84, 418)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox8.TabIndex = 47
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "GroupBox8"
        '
        'GroupBox9
        '
        Me.GroupBox9.Location = New System.Drawing.Point(84, 474)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox9.TabIndex = 48
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "GroupBox9"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Image = Global.My.Resources.Resources.Navigation_Green_Left
        Me.PictureBox1.Location = New System.Drawing.Point(546, 535)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(100, 113)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox2.TabIndex = 52
        Me.PictureBox2.TabStop = False
        '
        'UclManageAssetsPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnklblAddManageFinancialAssets)
        Me.Controls.Add(Me.lnklblSellFinancialAssets)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.lnklblSellPhysicalAssets)
        Me.Controls.Add(Me.lnklblAssetReval)
        Me.Controls.Add(Me.lnklblProcessDepreciation)
        Me.Controls.Add(Me.lnklblCorporateActions)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnklblAddManagePhysicalAssets)
        Me.Name = "UclManageAssetsPanel"
        Me.Size = New System.Drawing.Size(680, 589)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnklblSellPhysicalAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblAssetReval As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblProcessDepreciation As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCorporateActions As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnklblAddManagePhysicalAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblSellFinancialAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblAddManageFinancialAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
