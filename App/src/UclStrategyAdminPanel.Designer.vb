<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclStrategyAdminPanel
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
        Me.lnklblBack = New System.Windows.Forms.LinkLabel
        Me.lnklblTargetGICSAll = New System.Windows.Forms.LinkLabel
        Me.lnklblMinutes = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnklblTargetAssetAll = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnklblCompareTargetActual = New System.Windows.Forms.LinkLabel
        Me.lnklblCompareGICSTargets = New System.Windows.Forms.LinkLabel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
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
        Me.lnklblBack.TabIndex = 3
        Me.lnklblBack.TabStop = True
        Me.lnklblBack.Text = "BACK"
        Me.lnklblBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnklblBack.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblTargetGICSAll
        '
        Me.lnklblTargetGICSAll.AutoSize = True
        Me.lnklblTargetGICSAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblTargetGICSAll.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblTargetGICSAll.LinkColor = System.Drawing.Color.Black
        Me.lnklblTargetGICSAll.Location = New System.Drawing.Point(202, 211)
        Me.lnklblTargetGICSAll.Name = "lnklblTargetGICSAll"
        Me.lnklblTargetGICSAll.Size = New System.Drawing.Size(267, 24)
        Me.lnklblTargetGICSAll.TabIndex = 1
        Me.lnklblTargetGICSAll.TabStop = True
        Me.lnklblTargetGICSAll.Text = "Define GICS Allocation Targets"
        Me.lnklblTargetGICSAll.UseMnemonic = False
        Me.lnklblTargetGICSAll.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblMinutes
        '
        Me.lnklblMinutes.AutoSize = True
        Me.lnklblMinutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblMinutes.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblMinutes.LinkColor = System.Drawing.Color.Black
        Me.lnklblMinutes.Location = New System.Drawing.Point(202, 323)
        Me.lnklblMinutes.Name = "lnklblMinutes"
        Me.lnklblMinutes.Size = New System.Drawing.Size(178, 24)
        Me.lnklblMinutes.TabIndex = 2
        Me.lnklblMinutes.TabStop = True
        Me.lnklblMinutes.Text = "Minutes of Meetings"
        Me.lnklblMinutes.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(347, 27)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "STRATEGY and ADMINISTRATION"
        '
        'lnklblTargetAssetAll
        '
        Me.lnklblTargetAssetAll.AutoSize = True
        Me.lnklblTargetAssetAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblTargetAssetAll.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblTargetAssetAll.LinkColor = System.Drawing.Color.Black
        Me.lnklblTargetAssetAll.Location = New System.Drawing.Point(202, 99)
        Me.lnklblTargetAssetAll.Name = "lnklblTargetAssetAll"
        Me.lnklblTargetAssetAll.Size = New System.Drawing.Size(270, 24)
        Me.lnklblTargetAssetAll.TabIndex = 0
        Me.lnklblTargetAssetAll.TabStop = True
        Me.lnklblTargetAssetAll.Text = "Define Asset Allocation Targets"
        Me.lnklblTargetAssetAll.VisitedLinkColor = System.Drawing.Color.Black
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
        Me.GroupBox6.Size = New System.Drawing.Size(449, 2)
        Me.GroupBox6.TabIndex = 44
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(84, 250)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(540, 2)
        Me.GroupBox5.TabIndex = 48
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(84, 194)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(540, 2)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'lnklblCompareTargetActual
        '
        Me.lnklblCompareTargetActual.AutoSize = True
        Me.lnklblCompareTargetActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCompareTargetActual.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCompareTargetActual.LinkColor = System.Drawing.Color.Black
        Me.lnklblCompareTargetActual.Location = New System.Drawing.Point(202, 155)
        Me.lnklblCompareTargetActual.Name = "lnklblCompareTargetActual"
        Me.lnklblCompareTargetActual.Size = New System.Drawing.Size(424, 24)
        Me.lnklblCompareTargetActual.TabIndex = 50
        Me.lnklblCompareTargetActual.TabStop = True
        Me.lnklblCompareTargetActual.Text = "Compare Allocation Targets to Actual Investments"
        Me.lnklblCompareTargetActual.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblCompareGICSTargets
        '
        Me.lnklblCompareGICSTargets.AutoSize = True
        Me.lnklblCompareGICSTargets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCompareGICSTargets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCompareGICSTargets.LinkColor = System.Drawing.Color.Black
        Me.lnklblCompareGICSTargets.Location = New System.Drawing.Point(202, 267)
        Me.lnklblCompareGICSTargets.Name = "lnklblCompareGICSTargets"
        Me.lnklblCompareGICSTargets.Size = New System.Drawing.Size(385, 24)
        Me.lnklblCompareGICSTargets.TabIndex = 51
        Me.lnklblCompareGICSTargets.TabStop = True
        Me.lnklblCompareGICSTargets.Text = "Compare GICS Targets to Actual Investments"
        Me.lnklblCompareGICSTargets.VisitedLinkColor = System.Drawing.Color.Black
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(84, 306)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(540, 2)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(84, 362)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(540, 2)
        Me.GroupBox4.TabIndex = 53
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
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
        Me.PictureBox2.Image = Global.My.Resources.Resources.User_Business_Male_3
        Me.PictureBox2.Location = New System.Drawing.Point(100, 113)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 54
        Me.PictureBox2.TabStop = False
        '
        'UclStrategyAdminPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lnklblCompareGICSTargets)
        Me.Controls.Add(Me.lnklblCompareTargetActual)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.lnklblTargetGICSAll)
        Me.Controls.Add(Me.lnklblMinutes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnklblTargetAssetAll)
        Me.Name = "UclStrategyAdminPanel"
        Me.Size = New System.Drawing.Size(680, 589)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblTargetGICSAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblMinutes As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnklblTargetAssetAll As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblCompareTargetActual As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCompareGICSTargets As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
