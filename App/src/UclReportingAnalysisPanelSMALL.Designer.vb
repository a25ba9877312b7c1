<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclReportingAnalysisPanelSMALL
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
        Me.lnklblIncomeAnalysis = New System.Windows.Forms.LinkLabel
        Me.lnklblYieldGraphs = New System.Windows.Forms.LinkLabel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lnklblYieldAnalysis = New System.Windows.Forms.LinkLabel
        Me.lnklblReportTool = New System.Windows.Forms.LinkLabel
        Me.lnklblTransactionReporter = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lnklblMarketValues = New System.Windows.Forms.LinkLabel
        Me.lnklblExpenseAnalysis = New System.Windows.Forms.LinkLabel
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(129, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 2)
        Me.GroupBox2.TabIndex = 131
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
        Me.lnklblBack.TabIndex = 7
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
        Me.pbxBack.TabIndex = 129
        Me.pbxBack.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 15)
        Me.Label1.TabIndex = 128
        Me.Label1.Text = "Reporting and Analysis"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.My.Resources.Resources.Chart_Bar_3
        Me.PictureBox1.Location = New System.Drawing.Point(33, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(53, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 127
        Me.PictureBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(33, 239)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox4.TabIndex = 126
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(33, 161)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox5.TabIndex = 125
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'lnklblIncomeAnalysis
        '
        Me.lnklblIncomeAnalysis.AutoSize = True
        Me.lnklblIncomeAnalysis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblIncomeAnalysis.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblIncomeAnalysis.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblIncomeAnalysis.Location = New System.Drawing.Point(126, 222)
        Me.lnklblIncomeAnalysis.Name = "lnklblIncomeAnalysis"
        Me.lnklblIncomeAnalysis.Size = New System.Drawing.Size(105, 14)
        Me.lnklblIncomeAnalysis.TabIndex = 5
        Me.lnklblIncomeAnalysis.TabStop = True
        Me.lnklblIncomeAnalysis.Text = "Income Analysis"
        '
        'lnklblYieldGraphs
        '
        Me.lnklblYieldGraphs.AutoSize = True
        Me.lnklblYieldGraphs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblYieldGraphs.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblYieldGraphs.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblYieldGraphs.Location = New System.Drawing.Point(126, 144)
        Me.lnklblYieldGraphs.Name = "lnklblYieldGraphs"
        Me.lnklblYieldGraphs.Size = New System.Drawing.Size(81, 14)
        Me.lnklblYieldGraphs.TabIndex = 3
        Me.lnklblYieldGraphs.TabStop = True
        Me.lnklblYieldGraphs.Text = "Yield Graphs"
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(33, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox7.TabIndex = 122
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(33, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox6.TabIndex = 121
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'lnklblYieldAnalysis
        '
        Me.lnklblYieldAnalysis.AutoSize = True
        Me.lnklblYieldAnalysis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblYieldAnalysis.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblYieldAnalysis.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblYieldAnalysis.Location = New System.Drawing.Point(126, 105)
        Me.lnklblYieldAnalysis.Name = "lnklblYieldAnalysis"
        Me.lnklblYieldAnalysis.Size = New System.Drawing.Size(88, 14)
        Me.lnklblYieldAnalysis.TabIndex = 2
        Me.lnklblYieldAnalysis.TabStop = True
        Me.lnklblYieldAnalysis.Text = "Yield Analysis"
        '
        'lnklblReportTool
        '
        Me.lnklblReportTool.AutoSize = True
        Me.lnklblReportTool.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblReportTool.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblReportTool.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblReportTool.Location = New System.Drawing.Point(126, 66)
        Me.lnklblReportTool.Name = "lnklblReportTool"
        Me.lnklblReportTool.Size = New System.Drawing.Size(80, 14)
        Me.lnklblReportTool.TabIndex = 1
        Me.lnklblReportTool.TabStop = True
        Me.lnklblReportTool.Text = "Report Tool"
        '
        'lnklblTransactionReporter
        '
        Me.lnklblTransactionReporter.AutoSize = True
        Me.lnklblTransactionReporter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblTransactionReporter.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblTransactionReporter.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblTransactionReporter.Location = New System.Drawing.Point(126, 27)
        Me.lnklblTransactionReporter.Name = "lnklblTransactionReporter"
        Me.lnklblTransactionReporter.Size = New System.Drawing.Size(137, 14)
        Me.lnklblTransactionReporter.TabIndex = 0
        Me.lnklblTransactionReporter.TabStop = True
        Me.lnklblTransactionReporter.Text = "Transaction Reporter"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(33, 200)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(33, 278)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox3.TabIndex = 134
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'lnklblMarketValues
        '
        Me.lnklblMarketValues.AutoSize = True
        Me.lnklblMarketValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblMarketValues.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblMarketValues.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblMarketValues.Location = New System.Drawing.Point(126, 183)
        Me.lnklblMarketValues.Name = "lnklblMarketValues"
        Me.lnklblMarketValues.Size = New System.Drawing.Size(93, 14)
        Me.lnklblMarketValues.TabIndex = 4
        Me.lnklblMarketValues.TabStop = True
        Me.lnklblMarketValues.Text = "Market Values"
        '
        'lnklblExpenseAnalysis
        '
        Me.lnklblExpenseAnalysis.AutoSize = True
        Me.lnklblExpenseAnalysis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblExpenseAnalysis.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblExpenseAnalysis.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblExpenseAnalysis.Location = New System.Drawing.Point(126, 261)
        Me.lnklblExpenseAnalysis.Name = "lnklblExpenseAnalysis"
        Me.lnklblExpenseAnalysis.Size = New System.Drawing.Size(110, 14)
        Me.lnklblExpenseAnalysis.TabIndex = 6
        Me.lnklblExpenseAnalysis.TabStop = True
        Me.lnklblExpenseAnalysis.Text = "Expense Analysis"
        '
        'UclReportingAnalysisPanelSMALL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lnklblMarketValues)
        Me.Controls.Add(Me.lnklblExpenseAnalysis)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.pbxBack)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lnklblIncomeAnalysis)
        Me.Controls.Add(Me.lnklblYieldGraphs)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.lnklblYieldAnalysis)
        Me.Controls.Add(Me.lnklblReportTool)
        Me.Controls.Add(Me.lnklblTransactionReporter)
        Me.Name = "UclReportingAnalysisPanelSMALL"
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
    Friend WithEvents lnklblIncomeAnalysis As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblYieldGraphs As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblYieldAnalysis As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblReportTool As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblTransactionReporter As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblMarketValues As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblExpenseAnalysis As System.Windows.Forms.LinkLabel

End Class
