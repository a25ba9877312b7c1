<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclAddFinancialAssetsListPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Me.pnlLinks = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lnklblBack = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlLinks
        '
        Me.pnlLinks.AutoScroll = True
        Me.pnlLinks.Location = New System.Drawing.Point(69, 81)
        Me.pnlLinks.Name = "pnlLinks"
        Me.pnlLinks.Size = New System.Drawing.Size(608, 448)
        Me.pnlLinks.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(369, 27)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "ADD or MANAGE FINANCIAL ASSETS"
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
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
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
        Me.lnklblBack.TabIndex = 1
        Me.lnklblBack.TabStop = True
        Me.lnklblBack.Text = "BACK"
        Me.lnklblBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnklblBack.VisitedLinkColor = System.Drawing.Color.Black
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 2)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'UclAddFinancialAssetsListPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.pnlLinks)
        Me.Controls.Add(Me.Label1)
        Me.Name = "UclAddFinancialAssetsListPanel"
        Me.Size = New System.Drawing.Size(680, 589)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlLinks As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
