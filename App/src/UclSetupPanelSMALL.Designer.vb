<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclSetupPanelSMALL
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.lnklblAssetClasses = New System.Windows.Forms.LinkLabel
        Me.lnklblBankAccounts = New System.Windows.Forms.LinkLabel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lnklblExchanges = New System.Windows.Forms.LinkLabel
        Me.lnklblBusinessCards = New System.Windows.Forms.LinkLabel
        Me.lnklblGeneralLedger = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lnklblTaxes = New System.Windows.Forms.LinkLabel
        Me.lnklblAllocationCats = New System.Windows.Forms.LinkLabel
        CType(Me.pbxBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(129, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 2)
        Me.GroupBox2.TabIndex = 145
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
        Me.pbxBack.TabIndex = 143
        Me.pbxBack.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 15)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "Setup"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.My.Resources.Resources.Symbol_Configuration
        Me.PictureBox1.Location = New System.Drawing.Point(33, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(53, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 141
        Me.PictureBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(33, 200)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox4.TabIndex = 140
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(33, 161)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox5.TabIndex = 139
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'lnklblAssetClasses
        '
        Me.lnklblAssetClasses.AutoSize = True
        Me.lnklblAssetClasses.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAssetClasses.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAssetClasses.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblAssetClasses.Location = New System.Drawing.Point(126, 183)
        Me.lnklblAssetClasses.Name = "lnklblAssetClasses"
        Me.lnklblAssetClasses.Size = New System.Drawing.Size(88, 14)
        Me.lnklblAssetClasses.TabIndex = 4
        Me.lnklblAssetClasses.TabStop = True
        Me.lnklblAssetClasses.Text = "Asset Classes"
        '
        'lnklblBankAccounts
        '
        Me.lnklblBankAccounts.AutoSize = True
        Me.lnklblBankAccounts.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBankAccounts.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBankAccounts.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblBankAccounts.Location = New System.Drawing.Point(126, 144)
        Me.lnklblBankAccounts.Name = "lnklblBankAccounts"
        Me.lnklblBankAccounts.Size = New System.Drawing.Size(98, 14)
        Me.lnklblBankAccounts.TabIndex = 3
        Me.lnklblBankAccounts.TabStop = True
        Me.lnklblBankAccounts.Text = "Bank Accounts"
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(33, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox7.TabIndex = 136
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(33, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox6.TabIndex = 135
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'lnklblExchanges
        '
        Me.lnklblExchanges.AutoSize = True
        Me.lnklblExchanges.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblExchanges.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblExchanges.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblExchanges.Location = New System.Drawing.Point(126, 105)
        Me.lnklblExchanges.Name = "lnklblExchanges"
        Me.lnklblExchanges.Size = New System.Drawing.Size(71, 14)
        Me.lnklblExchanges.TabIndex = 2
        Me.lnklblExchanges.TabStop = True
        Me.lnklblExchanges.Text = "Exchanges"
        '
        'lnklblBusinessCards
        '
        Me.lnklblBusinessCards.AutoSize = True
        Me.lnklblBusinessCards.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBusinessCards.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBusinessCards.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblBusinessCards.Location = New System.Drawing.Point(126, 66)
        Me.lnklblBusinessCards.Name = "lnklblBusinessCards"
        Me.lnklblBusinessCards.Size = New System.Drawing.Size(97, 14)
        Me.lnklblBusinessCards.TabIndex = 1
        Me.lnklblBusinessCards.TabStop = True
        Me.lnklblBusinessCards.Text = "Business Cards"
        '
        'lnklblGeneralLedger
        '
        Me.lnklblGeneralLedger.AutoSize = True
        Me.lnklblGeneralLedger.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblGeneralLedger.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblGeneralLedger.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblGeneralLedger.Location = New System.Drawing.Point(126, 27)
        Me.lnklblGeneralLedger.Name = "lnklblGeneralLedger"
        Me.lnklblGeneralLedger.Size = New System.Drawing.Size(176, 14)
        Me.lnklblGeneralLedger.TabIndex = 0
        Me.lnklblGeneralLedger.TabStop = True
        Me.lnklblGeneralLedger.Text = "General Ledger of Accounts"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(33, 278)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox1.TabIndex = 149
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(33, 239)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(407, 2)
        Me.GroupBox3.TabIndex = 148
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'lnklblTaxes
        '
        Me.lnklblTaxes.AutoSize = True
        Me.lnklblTaxes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblTaxes.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblTaxes.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblTaxes.Location = New System.Drawing.Point(126, 261)
        Me.lnklblTaxes.Name = "lnklblTaxes"
        Me.lnklblTaxes.Size = New System.Drawing.Size(41, 14)
        Me.lnklblTaxes.TabIndex = 6
        Me.lnklblTaxes.TabStop = True
        Me.lnklblTaxes.Text = "Taxes"
        '
        'lnklblAllocationCats
        '
        Me.lnklblAllocationCats.AutoSize = True
        Me.lnklblAllocationCats.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAllocationCats.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAllocationCats.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnklblAllocationCats.Location = New System.Drawing.Point(126, 222)
        Me.lnklblAllocationCats.Name = "lnklblAllocationCats"
        Me.lnklblAllocationCats.Size = New System.Drawing.Size(175, 14)
        Me.lnklblAllocationCats.TabIndex = 5
        Me.lnklblAllocationCats.TabStop = True
        Me.lnklblAllocationCats.Text = "Asset Allocation Categories"
        '
        'UclSetupPanelSMALL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lnklblTaxes)
        Me.Controls.Add(Me.lnklblAllocationCats)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.pbxBack)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lnklblAssetClasses)
        Me.Controls.Add(Me.lnklblBankAccounts)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.lnklblExchanges)
        Me.Controls.Add(Me.lnklblBusinessCards)
        Me.Controls.Add(Me.lnklblGeneralLedger)
        Me.Name = "UclSetupPanelSMALL"
        Me.Size = New System.Drawing.Size(651, 252)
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
    Friend WithEvents lnklblAssetClasses As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBankAccounts As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblExchanges As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBusinessCards As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblGeneralLedger As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblTaxes As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblAllocationCats As System.Windows.Forms.LinkLabel

End Class
