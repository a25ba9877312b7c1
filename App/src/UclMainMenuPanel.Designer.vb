<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclMainMenuPanel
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
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UclMainMenuPanel))
        Me.lnklblCashJournal = New System.Windows.Forms.LinkLabel
        Me.lnklblReporting = New System.Windows.Forms.LinkLabel
        Me.lnklblStrategy = New System.Windows.Forms.LinkLabel
        Me.lnklblSetup = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnklblManageAssets = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnklblCashJournal
        '
        Me.lnklblCashJournal.AutoSize = True
        Me.lnklblCashJournal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCashJournal.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCashJournal.LinkColor = System.Drawing.Color.Black
        Me.lnklblCashJournal.Location = New System.Drawing.Point(202, 200)
        Me.lnklblCashJournal.Name = "lnklblCashJournal"
        Me.lnklblCashJournal.Size = New System.Drawing.Size(237, 24)
        Me.lnklblCashJournal.TabIndex = 1
        Me.lnklblCashJournal.TabStop = True
        Me.lnklblCashJournal.Text = "Cash & Journal Processing"
        Me.lnklblCashJournal.UseMnemonic = False
        Me.lnklblCashJournal.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblReporting
        '
        Me.lnklblReporting.AutoSize = True
        Me.lnklblReporting.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblReporting.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblReporting.LinkColor = System.Drawing.Color.Black
        Me.lnklblReporting.Location = New System.Drawing.Point(202, 300)
        Me.lnklblReporting.Name = "lnklblReporting"
        Me.lnklblReporting.Size = New System.Drawing.Size(203, 24)
        Me.lnklblReporting.TabIndex = 2
        Me.lnklblReporting.TabStop = True
        Me.lnklblReporting.Text = "Reporting and Analysis"
        Me.lnklblReporting.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblStrategy
        '
        Me.lnklblStrategy.AutoSize = True
        Me.lnklblStrategy.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblStrategy.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblStrategy.LinkColor = System.Drawing.Color.Black
        Me.lnklblStrategy.Location = New System.Drawing.Point(202, 400)
        Me.lnklblStrategy.Name = "lnklblStrategy"
        Me.lnklblStrategy.Size = New System.Drawing.Size(237, 24)
        Me.lnklblStrategy.TabIndex = 3
        Me.lnklblStrategy.TabStop = True
        Me.lnklblStrategy.Text = "Strategy and Administration"
        Me.lnklblStrategy.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblSetup
        '
        Me.lnklblSetup.AutoSize = True
        Me.lnklblSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblSetup.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblSetup.LinkColor = System.Drawing.Color.Black
        Me.lnklblSetup.Location = New System.Drawing.Point(202, 500)
        Me.lnklblSetup.Name = "lnklblSetup"
        Me.lnklblSetup.Size = New System.Drawing.Size(59, 24)
        Me.lnklblSetup.TabIndex = 4
        Me.lnklblSetup.TabStop = True
        Me.lnklblSetup.Text = "Setup"
        Me.lnklblSetup.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 27)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "MAIN MENU"
        '
        'lnklblManageAssets
        '
        Me.lnklblManageAssets.AutoSize = True
        Me.lnklblManageAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblManageAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblManageAssets.LinkColor = System.Drawing.Color.Black
        Me.lnklblManageAssets.Location = New System.Drawing.Point(202, 100)
        Me.lnklblManageAssets.Name = "lnklblManageAssets"
        Me.lnklblManageAssets.Size = New System.Drawing.Size(139, 24)
        Me.lnklblManageAssets.TabIndex = 0
        Me.lnklblManageAssets.TabStop = True
        Me.lnklblManageAssets.Text = "Manage Assets"
        Me.lnklblManageAssets.VisitedLinkColor = System.Drawing.Color.Black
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(203, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(366, 26)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Add, manage or sell assets. Perform revaluations, process corporate actions." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Manage tena" & _
            "nts and depreciation for physical assets."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(203, 224)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(355, 26)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Record receipts, payments, general journals, create transaction templates." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Proce" & _
            "ss bank transfers and bank reconciliations."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(203, 324)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 26)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Generate financial, asset and investor reports. Perform analysis of yield, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "changes of" & _
            " market value, income sources and expenses."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(203, 424)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(374, 26)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Define your asset allocation targets and GICS weighting targets. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Compare your inve" & _
            "stments to established targets. Record minutes of meetings."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(203, 524)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(318, 26)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "View and edit accounts, business cards, taxes, asset classes and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "allocation categorie" & _
            "s."
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(106, 163)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox3.TabIndex = 38
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(106, 263)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox2.TabIndex = 44
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(106, 363)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox4.TabIndex = 46
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(106, 463)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox5.TabIndex = 48
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(106, 563)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox6.TabIndex = 50
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(ComponentResourceManager.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(106, 100)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.My.Resources.Resources.Symbol_Configuration
        Me.PictureBox2.Location = New System.Drawing.Point(106, 500)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox2.TabIndex = 52
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.My.Resources.Resources.User_Business_Male_3
        Me.PictureBox3.Location = New System.Drawing.Point(106, 400)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 53
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.My.Resources.Resources.Chart_Bar_3
        Me.PictureBox4.Location = New System.Drawing.Point(106, 300)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 54
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = Global.My.Resources.Resources.Planner
        Me.PictureBox5.Location = New System.Drawing.Point(106, 200)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox5.TabIndex = 55
        Me.PictureBox5.TabStop = False
        '
        'UclMainMenuPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnklblCashJournal)
        Me.Controls.Add(Me.lnklblReporting)
        Me.Controls.Add(Me.lnklblStrategy)
        Me.Controls.Add(Me.lnklblSetup)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnklblManageAssets)
        Me.Name = "UclMainMenuPanel"
        Me.Size = New System.Drawing.Size(680, 589)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnklblCashJournal As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblReporting As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblStrategy As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblSetup As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnklblManageAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox

End Class
