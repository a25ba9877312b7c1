<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclCashJournalPanelSMALL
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
        Me.lnklblTransactionTemplates = New System.Windows.Forms.LinkLabel
        Me.lnklblBatchJournals = New System.Windows.Forms.LinkLabel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lnklblGeneralJournals = New System.Windows.Forms.LinkLabel
        Me.lnklblCashReceipts = New System.Windows.Forms.LinkLabel
        Me.lnklblCashPayments = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lnklblBankTransfers = New System.Windows.Forms.LinkLabel
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(129, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 2)
        Me.GroupBox2.TabIndex = 117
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
        Me.lnklblBack.TabIndex = 6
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
        Me.pbxBack.TabIndex = 115
        Me.pbxBack.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 15)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "Cash && Journal Processing"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.My.Resources.Resources.Planner
        Me.PictureBox1.Location = New System.Drawing.Point(33, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(53, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 113
        Me.PictureBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(33, 239)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox4.TabIndex = 112
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(33, 200)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox5.TabIndex = 111
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'lnklblTransactionTemplates
        '
        Me.lnklblTransactionTemplates.AutoSize = True
        Me.lnklblTransactionTemplates.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblTransactionTemplates.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblTransactionTemplates.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblTransactionTemplates.Location = New System.Drawing.Point(125, 222)
        Me.lnklblTransactionTemplates.Name = "lnklblTransactionTemplates"
        Me.lnklblTransactionTemplates.Size = New System.Drawing.Size(144, 14)
        Me.lnklblTransactionTemplates.TabIndex = 5
        Me.lnklblTransactionTemplates.TabStop = True
        Me.lnklblTransactionTemplates.Text = "Transaction Templates"
        '
        'lnklblBatchJournals
        '
        Me.lnklblBatchJournals.AutoSize = True
        Me.lnklblBatchJournals.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBatchJournals.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBatchJournals.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblBatchJournals.Location = New System.Drawing.Point(125, 183)
        Me.lnklblBatchJournals.Name = "lnklblBatchJournals"
        Me.lnklblBatchJournals.Size = New System.Drawing.Size(97, 14)
        Me.lnklblBatchJournals.TabIndex = 4
        Me.lnklblBatchJournals.TabStop = True
        Me.lnklblBatchJournals.Text = "Batch Journals"
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(33, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox7.TabIndex = 108
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(33, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox6.TabIndex = 107
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'lnklblGeneralJournals
        '
        Me.lnklblGeneralJournals.AutoSize = True
        Me.lnklblGeneralJournals.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblGeneralJournals.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblGeneralJournals.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblGeneralJournals.Location = New System.Drawing.Point(126, 105)
        Me.lnklblGeneralJournals.Name = "lnklblGeneralJournals"
        Me.lnklblGeneralJournals.Size = New System.Drawing.Size(107, 14)
        Me.lnklblGeneralJournals.TabIndex = 2
        Me.lnklblGeneralJournals.TabStop = True
        Me.lnklblGeneralJournals.Text = "General Journals"
        '
        'lnklblCashReceipts
        '
        Me.lnklblCashReceipts.AutoSize = True
        Me.lnklblCashReceipts.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCashReceipts.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCashReceipts.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblCashReceipts.Location = New System.Drawing.Point(126, 66)
        Me.lnklblCashReceipts.Name = "lnklblCashReceipts"
        Me.lnklblCashReceipts.Size = New System.Drawing.Size(92, 14)
        Me.lnklblCashReceipts.TabIndex = 1
        Me.lnklblCashReceipts.TabStop = True
        Me.lnklblCashReceipts.Text = "Cash Receipts"
        '
        'lnklblCashPayments
        '
        Me.lnklblCashPayments.AutoSize = True
        Me.lnklblCashPayments.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCashPayments.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCashPayments.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblCashPayments.Location = New System.Drawing.Point(126, 27)
        Me.lnklblCashPayments.Name = "lnklblCashPayments"
        Me.lnklblCashPayments.Size = New System.Drawing.Size(100, 14)
        Me.lnklblCashPayments.TabIndex = 0
        Me.lnklblCashPayments.TabStop = True
        Me.lnklblCashPayments.Text = "Cash Payments"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(33, 161)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox1.TabIndex = 119
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'lnklblBankTransfers
        '
        Me.lnklblBankTransfers.AutoSize = True
        Me.lnklblBankTransfers.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBankTransfers.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBankTransfers.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblBankTransfers.Location = New System.Drawing.Point(126, 144)
        Me.lnklblBankTransfers.Name = "lnklblBankTransfers"
        Me.lnklblBankTransfers.Size = New System.Drawing.Size(97, 14)
        Me.lnklblBankTransfers.TabIndex = 3
        Me.lnklblBankTransfers.TabStop = True
        Me.lnklblBankTransfers.Text = "Bank Transfers"
        '
        'UclCashJournalPanelSMALL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnklblBankTransfers)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.pbxBack)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lnklblTransactionTemplates)
        Me.Controls.Add(Me.lnklblBatchJournals)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.lnklblGeneralJournals)
        Me.Controls.Add(Me.lnklblCashReceipts)
        Me.Controls.Add(Me.lnklblCashPayments)
        Me.Name = "UclCashJournalPanelSMALL"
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
    Friend WithEvents lnklblTransactionTemplates As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBatchJournals As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblGeneralJournals As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCashReceipts As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCashPayments As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblBankTransfers As System.Windows.Forms.LinkLabel

End Class
