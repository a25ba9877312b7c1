<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclMainMenuPanelSMALL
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
        Me.pbxSetup = New System.Windows.Forms.PictureBox
        Me.pbxCashAndJournal = New System.Windows.Forms.PictureBox
        Me.pbxReportingAndAnalysis = New System.Windows.Forms.PictureBox
        Me.pbxStrategyAndAdmin = New System.Windows.Forms.PictureBox
        Me.pbxManageAssets = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnklblSetup = New System.Windows.Forms.LinkLabel
        Me.lnklblStrategyAdminSMALL = New System.Windows.Forms.LinkLabel
        Me.lnklblReportAnalysisSMALL = New System.Windows.Forms.LinkLabel
        Me.lnklblManageAssetsSMALL = New System.Windows.Forms.LinkLabel
        Me.lnklblCashJournalProcSMALL = New System.Windows.Forms.LinkLabel
        CType(Me.pbxSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxCashAndJournal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxReportingAndAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxStrategyAndAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxManageAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxSetup
        '
        Me.pbxSetup.Image = Global.My.Resources.Resources.Symbol_Configuration
        Me.pbxSetup.Location = New System.Drawing.Point(574, 152)
        Me.pbxSetup.Name = "pbxSetup"
        Me.pbxSetup.Size = New System.Drawing.Size(33, 32)
        Me.pbxSetup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxSetup.TabIndex = 76
        Me.pbxSetup.TabStop = False
        '
        'pbxCashAndJournal
        '
        Me.pbxCashAndJournal.Image = Global.My.Resources.Resources.Planner
        Me.pbxCashAndJournal.Location = New System.Drawing.Point(48, 72)
        Me.pbxCashAndJournal.Name = "pbxCashAndJournal"
        Me.pbxCashAndJournal.Size = New System.Drawing.Size(53, 50)
        Me.pbxCashAndJournal.TabIndex = 75
        Me.pbxCashAndJournal.TabStop = False
        '
        'pbxReportingAndAnalysis
        '
        Me.pbxReportingAndAnalysis.Image = Global.My.Resources.Resources.Chart_Bar_3
        Me.pbxReportingAndAnalysis.Location = New System.Drawing.Point(48, 134)
        Me.pbxReportingAndAnalysis.Name = "pbxReportingAndAnalysis"
        Me.pbxReportingAndAnalysis.Size = New System.Drawing.Size(53, 50)
        Me.pbxReportingAndAnalysis.TabIndex = 74
        Me.pbxReportingAndAnalysis.TabStop = False
        '
        'pbxStrategyAndAdmin
        '
        Me.pbxStrategyAndAdmin.Image = Global.My.Resources.Resources.User_Business_Male_3
        Me.pbxStrategyAndAdmin.Location = New System.Drawing.Point(48, 195)
        Me.pbxStrategyAndAdmin.Name = "pbxStrategyAndAdmin"
        Me.pbxStrategyAndAdmin.Size = New System.Drawing.Size(53, 50)
        Me.pbxStrategyAndAdmin.TabIndex = 73
        Me.pbxStrategyAndAdmin.TabStop = False
        '
        'pbxManageAssets
        '
        Me.pbxManageAssets.Image = Global.My.Resources.Resources.Chart_Bar_Trend_111
        Me.pbxManageAssets.Location = New System.Drawing.Point(48, 8)
        Me.pbxManageAssets.Name = "pbxManageAssets"
        Me.pbxManageAssets.Size = New System.Drawing.Size(53, 50)
        Me.pbxManageAssets.TabIndex = 72
        Me.pbxManageAssets.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(530, 243)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(123, 2)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(110, 243)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox7.TabIndex = 70
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(110, 182)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox6.TabIndex = 69
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(110, 120)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(110, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(527, 188)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 52)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "View and edit accounts," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "business cards," & _
            " taxes, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "asset classes and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "allocation categ" & _
            "ories."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(107, 214)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(374, 26)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Define your asset allocation targets and GICS weighting targets. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Compare" & _
            " your investments to established targets. Record minutes of meetings."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(107, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(344, 26)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Generate financial, asset and investor reports. Perform analysis of yield, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "changes of market valu" & _
            "e, income sources and expenses."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(107, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(366, 26)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Add, manage or sell assets. Perform revaluations, process corporate actions." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Manage tenants a" & _
            "nd depreciation for physical assets." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(107, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(355, 26)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Record receipts, payments, general journals, create transaction templates." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Process bank t" & _
            "ransfers and bank reconciliations." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lnklblSetup
        '
        Me.lnklblSetup.AutoSize = True
        Me.lnklblSetup.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblSetup.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblSetup.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblSetup.Location = New System.Drawing.Point(528, 171)
        Me.lnklblSetup.Name = "lnklblSetup"
        Me.lnklblSetup.Size = New System.Drawing.Size(40, 13)
        Me.lnklblSetup.TabIndex = 4
        Me.lnklblSetup.TabStop = True
        Me.lnklblSetup.Text = "Setup"
        '
        'lnklblStrategyAdminSMALL
        '
        Me.lnklblStrategyAdminSMALL.AutoSize = True
        Me.lnklblStrategyAdminSMALL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblStrategyAdminSMALL.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblStrategyAdminSMALL.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblStrategyAdminSMALL.Location = New System.Drawing.Point(107, 195)
        Me.lnklblStrategyAdminSMALL.Name = "lnklblStrategyAdminSMALL"
        Me.lnklblStrategyAdminSMALL.Size = New System.Drawing.Size(183, 14)
        Me.lnklblStrategyAdminSMALL.TabIndex = 3
        Me.lnklblStrategyAdminSMALL.TabStop = True
        Me.lnklblStrategyAdminSMALL.Text = "Strategy and Administration"
        '
        'lnklblReportAnalysisSMALL
        '
        Me.lnklblReportAnalysisSMALL.AutoSize = True
        Me.lnklblReportAnalysisSMALL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblReportAnalysisSMALL.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblReportAnalysisSMALL.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblReportAnalysisSMALL.Location = New System.Drawing.Point(107, 134)
        Me.lnklblReportAnalysisSMALL.Name = "lnklblReportAnalysisSMALL"
        Me.lnklblReportAnalysisSMALL.Size = New System.Drawing.Size(149, 14)
        Me.lnklblReportAnalysisSMALL.TabIndex = 2
        Me.lnklblReportAnalysisSMALL.TabStop = True
        Me.lnklblReportAnalysisSMALL.Text = "Reporting and Analysis"
        '
        'lnklblManageAssetsSMALL
        '
        Me.lnklblManageAssetsSMALL.AutoSize = True
        Me.lnklblManageAssetsSMALL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblManageAssetsSMALL.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblManageAssetsSMALL.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblManageAssetsSMALL.Location = New System.Drawing.Point(107, 8)
        Me.lnklblManageAssetsSMALL.Name = "lnklblManageAssetsSMALL"
        Me.lnklblManageAssetsSMALL.Size = New System.Drawing.Size(99, 14)
        Me.lnklblManageAssetsSMALL.TabIndex = 0
        Me.lnklblManageAssetsSMALL.TabStop = True
        Me.lnklblManageAssetsSMALL.Text = "Manage Assets"
        Me.lnklblManageAssetsSMALL.UseMnemonic = False
        '
        'lnklblCashJournalProcSMALL
        '
        Me.lnklblCashJournalProcSMALL.AutoSize = True
        Me.lnklblCashJournalProcSMALL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCashJournalProcSMALL.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCashJournalProcSMALL.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblCashJournalProcSMALL.Location = New System.Drawing.Point(107, 72)
        Me.lnklblCashJournalProcSMALL.Name = "lnklblCashJournalProcSMALL"
        Me.lnklblCashJournalProcSMALL.Size = New System.Drawing.Size(167, 14)
        Me.lnklblCashJournalProcSMALL.TabIndex = 1
        Me.lnklblCashJournalProcSMALL.TabStop = True
        Me.lnklblCashJournalProcSMALL.Text = "Cash && Journal Processing"
        '
        'UclMainMenuPanelSMALL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pbxSetup)
        Me.Controls.Add(Me.pbxCashAndJournal)
        Me.Controls.Add(Me.pbxReportingAndAnalysis)
        Me.Controls.Add(Me.pbxStrategyAndAdmin)
        Me.Controls.Add(Me.pbxManageAssets)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnklblSetup)
        Me.Controls.Add(Me.lnklblStrategyAdminSMALL)
        Me.Controls.Add(Me.lnklblReportAnalysisSMALL)
        Me.Controls.Add(Me.lnklblManageAssetsSMALL)
        Me.Controls.Add(Me.lnklblCashJournalProcSMALL)
        Me.Name = "UclMainMenuPanelSMALL"
        Me.Size = New System.Drawing.Size(668, 252)
        CType(Me.pbxSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxCashAndJournal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxReportingAndAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxStrategyAndAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxManageAssets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbxSetup As System.Windows.Forms.PictureBox
    Friend WithEvents pbxCashAndJournal As System.Windows.Forms.PictureBox
    Friend WithEvents pbxReportingAndAnalysis As System.Windows.Forms.PictureBox
    Friend WithEvents pbxStrategyAndAdmin As System.Windows.Forms.PictureBox
    Friend WithEvents pbxManageAssets As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnklblSetup As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblStrategyAdminSMALL As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblReportAnalysisSMALL As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblManageAssetsSMALL As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCashJournalProcSMALL As System.Windows.Forms.LinkLabel

End Class
