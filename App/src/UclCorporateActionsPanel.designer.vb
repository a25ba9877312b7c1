<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclCorporateActionsPanel
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnklblBack = New System.Windows.Forms.LinkLabel
        Me.lnklblScrip4Scrip = New System.Windows.Forms.LinkLabel
        Me.lnklblSplitsandConsol = New System.Windows.Forms.LinkLabel
        Me.lnklblDemerger = New System.Windows.Forms.LinkLabel
        Me.lnklblCapitalReturn = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnklblBonusUnits = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.lnklblBack.TabIndex = 5
        Me.lnklblBack.TabStop = True
        Me.lnklblBack.Text = "BACK"
        Me.lnklblBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnklblBack.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblScrip4Scrip
        '
        Me.lnklblScrip4Scrip.AutoSize = True
        Me.lnklblScrip4Scrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblScrip4Scrip.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblScrip4Scrip.LinkColor = System.Drawing.Color.Black
        Me.lnklblScrip4Scrip.Location = New System.Drawing.Point(202, 155)
        Me.lnklblScrip4Scrip.Name = "lnklblScrip4Scrip"
        Me.lnklblScrip4Scrip.Size = New System.Drawing.Size(210, 24)
        Me.lnklblScrip4Scrip.TabIndex = 1
        Me.lnklblScrip4Scrip.TabStop = True
        Me.lnklblScrip4Scrip.Text = "Scrip for Scrip Rollovers"
        Me.lnklblScrip4Scrip.UseMnemonic = False
        Me.lnklblScrip4Scrip.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblSplitsandConsol
        '
        Me.lnklblSplitsandConsol.AutoSize = True
        Me.lnklblSplitsandConsol.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblSplitsandConsol.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblSplitsandConsol.LinkColor = System.Drawing.Color.Black
        Me.lnklblSplitsandConsol.Location = New System.Drawing.Point(202, 211)
        Me.lnklblSplitsandConsol.Name = "lnklblSplitsandConsol"
        Me.lnklblSplitsandConsol.Size = New System.Drawing.Size(219, 24)
        Me.lnklblSplitsandConsol.TabIndex = 2
        Me.lnklblSplitsandConsol.TabStop = True
        Me.lnklblSplitsandConsol.Text = "Splits and Consolidations"
        Me.lnklblSplitsandConsol.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblDemerger
        '
        Me.lnklblDemerger.AutoSize = True
        Me.lnklblDemerger.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblDemerger.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblDemerger.LinkColor = System.Drawing.Color.Black
        Me.lnklblDemerger.Location = New System.Drawing.Point(202, 267)
        Me.lnklblDemerger.Name = "lnklblDemerger"
        Me.lnklblDemerger.Size = New System.Drawing.Size(197, 24)
        Me.lnklblDemerger.TabIndex = 3
        Me.lnklblDemerger.TabStop = True
        Me.lnklblDemerger.Text = "Demergers (Spin-Offs)"
        Me.lnklblDemerger.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblCapitalReturn
        '
        Me.lnklblCapitalReturn.AutoSize = True
        Me.lnklblCapitalReturn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCapitalReturn.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCapitalReturn.LinkColor = System.Drawing.Color.Black
        Me.lnklblCapitalReturn.Location = New System.Drawing.Point(202, 323)
        Me.lnklblCapitalReturn.Name = "lnklblCapitalReturn"
        Me.lnklblCapitalReturn.Size = New System.Drawing.Size(136, 24)
        Me.lnklblCapitalReturn.TabIndex = 4
        Me.lnklblCapitalReturn.TabStop = True
        Me.lnklblCapitalReturn.Text = "Capital Returns"
        Me.lnklblCapitalReturn.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 27)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "CORPORATE ACTIONS"
        '
        'lnklblBonusUnits
        '
        Me.lnklblBonusUnits.AutoSize = True
        Me.lnklblBonusUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBonusUnits.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBonusUnits.LinkColor = System.Drawing.Color.Black
        Me.lnklblBonusUnits.Location = New System.Drawing.Point(202, 99)
        Me.lnklblBonusUnits.Name = "lnklblBonusUnits"
        Me.lnklblBonusUnits.Size = New System.Drawing.Size(110, 24)
        Me.lnklblBonusUnits.TabIndex = 0
        Me.lnklblBonusUnits.TabStop = True
        Me.lnklblBonusUnits.Text = "Bonus Units"
        Me.lnklblBonusUnits.VisitedLinkColor = System.Drawing.Color.Black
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
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(84, 194)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(84, 250)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(84, 306)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox4.TabIndex = 38
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(84, 362)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox5.TabIndex = 39
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(176, 138)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(421, 2)
        Me.GroupBox6.TabIndex = 40
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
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
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.My.Resources.Resources.ccomponentcommerce_payments
        Me.PictureBox2.Location = New System.Drawing.Point(100, 113)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 52
        Me.PictureBox2.TabStop = False
        '
        'UclCorporateActionsPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.lnklblScrip4Scrip)
        Me.Controls.Add(Me.lnklblSplitsandConsol)
        Me.Controls.Add(Me.lnklblDemerger)
        Me.Controls.Add(Me.lnklblCapitalReturn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnklblBonusUnits)
        Me.Name = "UclCorporateActionsPanel"
        Me.Size = New System.Drawing.Size(680, 589)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblScrip4Scrip As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblSplitsandConsol As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblDemerger As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCapitalReturn As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnklblBonusUnits As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
