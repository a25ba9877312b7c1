<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclReportingAnalysisPanel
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
        Me.lnklblReportTool = New System.Windows.Forms.LinkLabel
        Me.lnklblYieldAnalysis = New System.Windows.Forms.LinkLabel
        Me.lnklblYieldGraphs = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnklblTransactionReporter = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnklblMarketValue = New System.Windows.Forms.LinkLabel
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
        'lnklblReportTool
        '
        Me.lnklblReportTool.AutoSize = True
        Me.lnklblReportTool.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblReportTool.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblReportTool.LinkColor = System.Drawing.Color.Black
        Me.lnklblReportTool.Location = New System.Drawing.Point(202, 155)
        Me.lnklblReportTool.Name = "lnklblReportTool"
        Me.lnklblReportTool.Size = New System.Drawing.Size(109, 24)
        Me.lnklblReportTool.TabIndex = 1
        Me.lnklblReportTool.TabStop = True
        Me.lnklblReportTool.Text = "Report Tool"
        Me.lnklblReportTool.UseMnemonic = False
        Me.lnklblReportTool.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblYieldAnalysis
        '
        Me.lnklblYieldAnalysis.AutoSize = True
        Me.lnklblYieldAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblYieldAnalysis.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblYieldAnalysis.LinkColor = System.Drawing.Color.Black
        Me.lnklblYieldAnalysis.Location = New System.Drawing.Point(202, 211)
        Me.lnklblYieldAnalysis.Name = "lnklblYieldAnalysis"
        Me.lnklblYieldAnalysis.Size = New System.Drawing.Size(126, 24)
        Me.lnklblYieldAnalysis.TabIndex = 2
        Me.lnklblYieldAnalysis.TabStop = True
        Me.lnklblYieldAnalysis.Text = "Yield Analysis"
        Me.lnklblYieldAnalysis.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblYieldGraphs
        '
        Me.lnklblYieldGraphs.AutoSize = True
        Me.lnklblYieldGraphs.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblYieldGraphs.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblYieldGraphs.LinkColor = System.Drawing.Color.Black
        Me.lnklblYieldGraphs.Location = New System.Drawing.Point(202, 267)
        Me.lnklblYieldGraphs.Name = "lnklblYieldGraphs"
        Me.lnklblYieldGraphs.Size = New System.Drawing.Size(118, 24)
        Me.lnklblYieldGraphs.TabIndex = 3
        Me.lnklblYieldGraphs.TabStop = True
        Me.lnklblYieldGraphs.Text = "Yield Graphs"
        Me.lnklblYieldGraphs.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(278, 27)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "REPORTING and ANALYSIS"
        Me.Label1.UseMnemonic = False
        '
        'lnklblTransactionReporter
        '
        Me.lnklblTransactionReporter.AutoSize = True
        Me.lnklblTransactionReporter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblTransactionReporter.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblTransactionReporter.LinkColor = System.Drawing.Color.Black
        Me.lnklblTransactionReporter.Location = New System.Drawing.Point(202, 99)
        Me.lnklblTransactionReporter.Name = "lnklblTransactionReporter"
        Me.lnklblTransactionReporter.Size = New System.Drawing.Size(186, 24)
        Me.lnklblTransactionReporter.TabIndex = 0
        Me.lnklblTransactionReporter.TabStop = True
        Me.lnklblTransactionReporter.Text = "Transaction Reporter"
        Me.lnklblTransactionReporter.VisitedLinkColor = System.Drawing.Color.Black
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
        Me.GroupBox6.TabIndex = 42
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(84, 250)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox3.TabIndex = 43
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(84, 306)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox4.TabIndex = 45
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(84, 194)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox5.TabIndex = 46
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(84, 362)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox2.TabIndex = 44
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'lnklblMarketValue
        '
        Me.lnklblMarketValue.AutoSize = True
        Me.lnklblMarketValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblMarketValue.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblMarketValue.LinkColor = System.Drawing.Color.Black
        Me.lnklblMarketValue.Location = New System.Drawing.Point(202, 323)
        Me.lnklblMarketValue.Name = "lnklblMarketValue"
        Me.lnklblMarketValue.Size = New System.Drawing.Size(129, 24)
        Me.lnklblMarketValue.TabIndex = 4
        Me.lnklblMarketValue.TabStop = True
        Me.lnklblMarketValue.Text = "Market Values"
        Me.lnklblMarketValue.VisitedLinkColor = System.Drawing.Color.Black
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
        Me.PictureBox2.Image = Global.My.Resources.Resources.Chart_Bar_3
        Me.PictureBox2.Location = New System.Drawing.Point(100, 113)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 52
        Me.PictureBox2.TabStop = False
        '
        'UclReportingAnalysisPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.lnklblReportTool)
        Me.Controls.Add(Me.lnklblYieldAnalysis)
        Me.Controls.Add(Me.lnklblYieldGraphs)
        Me.Controls.Add(Me.lnklblMarketValue)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnklblTransactionReporter)
        Me.Name = "UclReportingAnalysisPanel"
        Me.Size = New System.Drawing.Size(680, 589)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblReportTool As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblYieldAnalysis As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblYieldGraphs As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnklblTransactionReporter As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblMarketValue As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
