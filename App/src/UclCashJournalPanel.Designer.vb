<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclCashJournalPanel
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
        Me.lnklblCashReceipts = New System.Windows.Forms.LinkLabel
        Me.lnklblGeneralJournals = New System.Windows.Forms.LinkLabel
        Me.lnklblStrategy = New System.Windows.Forms.LinkLabel
        Me.lnklblTransactionTemp = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnklblCashPayments = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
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
        'lnklblCashReceipts
        '
        Me.lnklblCashReceipts.AutoSize = True
        Me.lnklblCashReceipts.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCashReceipts.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCashReceipts.LinkColor = System.Drawing.Color.Black
        Me.lnklblCashReceipts.Location = New System.Drawing.Point(202, 155)
        Me.lnklblCashReceipts.Name = "lnklblCashReceipts"
        Me.lnklblCashReceipts.Size = New System.Drawing.Size(131, 24)
        Me.lnklblCashReceipts.TabIndex = 1
        Me.lnklblCashReceipts.TabStop = True
        Me.lnklblCashReceipts.Text = "Cash Receipts"
        Me.lnklblCashReceipts.UseMnemonic = False
        Me.lnklblCashReceipts.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblGeneralJournals
        '
        Me.lnklblGeneralJournals.AutoSize = True
        Me.lnklblGeneralJournals.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblGeneralJournals.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblGeneralJournals.LinkColor = System.Drawing.Color.Black
        Me.lnklblGeneralJournals.Location = New System.Drawing.Point(202, 211)
        Me.lnklblGeneralJournals.Name = "lnklblGeneralJournals"
        Me.lnklblGeneralJournals.Size = New System.Drawing.Size(153, 24)
        Me.lnklblGeneralJournals.TabIndex = 2
        Me.lnklblGeneralJournals.TabStop = True
        Me.lnklblGeneralJournals.Text = "General Journals"
        Me.lnklblGeneralJournals.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblStrategy
        '
        Me.lnklblStrategy.AutoSize = True
        Me.lnklblStrategy.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblStrategy.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblStrategy.LinkColor = System.Drawing.Color.Black
        Me.lnklblStrategy.Location = New System.Drawing.Point(202, 267)
        Me.lnklblStrategy.Name = "lnklblStrategy"
        Me.lnklblStrategy.Size = New System.Drawing.Size(133, 24)
        Me.lnklblStrategy.TabIndex = 3
        Me.lnklblStrategy.TabStop = True
        Me.lnklblStrategy.Text = "Batch Journals"
        Me.lnklblStrategy.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblTransactionTemp
        '
        Me.lnklblTransactionTemp.AutoSize = True
        Me.lnklblTransactionTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblTransactionTemp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblTransactionTemp.LinkColor = System.Drawing.Color.Black
        Me.lnklblTransactionTemp.Location = New System.Drawing.Point(202, 323)
        Me.lnklblTransactionTemp.Name = "lnklblTransactionTemp"
        Me.lnklblTransactionTemp.Size = New System.Drawing.Size(201, 24)
        Me.lnklblTransactionTemp.TabIndex = 4
        Me.lnklblTransactionTemp.TabStop = True
        Me.lnklblTransactionTemp.Text = "Transaction Templates"
        Me.lnklblTransactionTemp.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 27)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "CASH && JOURNAL PROCESSING"
        '
        'lnklblCashPayments
        '
        Me.lnklblCashPayments.AutoSize = True
        Me.lnklblCashPayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblCashPayments.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblCashPayments.LinkColor = System.Drawing.Color.Black
        Me.lnklblCashPayments.Location = New System.Drawing.Point(202, 99)
        Me.lnklblCashPayments.Name = "lnklblCashPayments"
        Me.lnklblCashPayments.Size = New System.Drawing.Size(140, 24)
        Me.lnklblCashPayments.TabIndex = 0
        Me.lnklblCashPayments.TabStop = True
        Me.lnklblCashPayments.Text = "Cash Payments"
        Me.lnklblCashPayments.VisitedLinkColor = System.Drawing.Color.Black
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 2)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(84, 194)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(176, 138)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(421, 2)
        Me.GroupBox3.TabIndex = 35
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(84, 362)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox4.TabIndex = 36
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(84, 306)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox5.TabIndex = 37
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(84, 254)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox6.TabIndex = 38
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
        Me.PictureBox1.TabIndex = 43
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.My.Resources.Resources.Planner
        Me.PictureBox2.Location = New System.Drawing.Point(100, 113)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox2.TabIndex = 52
        Me.PictureBox2.TabStop = False
        '
        'UclCashJournalPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.lnklblCashReceipts)
        Me.Controls.Add(Me.lnklblGeneralJournals)
        Me.Controls.Add(Me.lnklblStrategy)
        Me.Controls.Add(Me.lnklblTransactionTemp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnklblCashPayments)
        Me.Name = "UclCashJournalPanel"
        Me.Size = New System.Drawing.Size(680, 589)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblCashReceipts As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblGeneralJournals As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblStrategy As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblTransactionTemp As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnklblCashPayments As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
