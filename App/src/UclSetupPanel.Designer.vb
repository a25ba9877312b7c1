<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclSetupPanel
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
        Me.lnklblBusinessCards = New System.Windows.Forms.LinkLabel
        Me.lnklblExchanges = New System.Windows.Forms.LinkLabel
        Me.lnklblBankAccounts = New System.Windows.Forms.LinkLabel
        Me.lnklblAssetClasses = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnklblGeneralLedger = New System.Windows.Forms.LinkLabel
        Me.lnklblTaxes = New System.Windows.Forms.LinkLabel
        Me.lnklblAssetAllocationCats = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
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
        Me.lnklblBack.TabIndex = 7
        Me.lnklblBack.TabStop = True
        Me.lnklblBack.Text = "BACK"
        Me.lnklblBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnklblBack.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblBusinessCards
        '
        Me.lnklblBusinessCards.AutoSize = True
        Me.lnklblBusinessCards.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBusinessCards.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBusinessCards.LinkColor = System.Drawing.Color.Black
        Me.lnklblBusinessCards.Location = New System.Drawing.Point(202, 155)
        Me.lnklblBusinessCards.Name = "lnklblBusinessCards"
        Me.lnklblBusinessCards.Size = New System.Drawing.Size(140, 24)
        Me.lnklblBusinessCards.TabIndex = 1
        Me.lnklblBusinessCards.TabStop = True
        Me.lnklblBusinessCards.Text = "Business Cards"
        Me.lnklblBusinessCards.UseMnemonic = False
        Me.lnklblBusinessCards.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblExchanges
        '
        Me.lnklblExchanges.AutoSize = True
        Me.lnklblExchanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblExchanges.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblExchanges.LinkColor = System.Drawing.Color.Black
        Me.lnklblExchanges.Location = New System.Drawing.Point(202, 211)
        Me.lnklblExchanges.Name = "lnklblExchanges"
        Me.lnklblExchanges.Size = New System.Drawing.Size(106, 24)
        Me.lnklblExchanges.TabIndex = 2
        Me.lnklblExchanges.TabStop = True
        Me.lnklblExchanges.Text = "Exchanges"
        Me.lnklblExchanges.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblBankAccounts
        '
        Me.lnklblBankAccounts.AutoSize = True
        Me.lnklblBankAccounts.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblBankAccounts.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblBankAccounts.LinkColor = System.Drawing.Color.Black
        Me.lnklblBankAccounts.Location = New System.Drawing.Point(202, 267)
        Me.lnklblBankAccounts.Name = "lnklblBankAccounts"
        Me.lnklblBankAccounts.Size = New System.Drawing.Size(136, 24)
        Me.lnklblBankAccounts.TabIndex = 3
        Me.lnklblBankAccounts.TabStop = True
        Me.lnklblBankAccounts.Text = "Bank Accounts"
        Me.lnklblBankAccounts.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblAssetClasses
        '
        Me.lnklblAssetClasses.AutoSize = True
        Me.lnklblAssetClasses.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAssetClasses.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAssetClasses.LinkColor = System.Drawing.Color.Black
        Me.lnklblAssetClasses.Location = New System.Drawing.Point(202, 323)
        Me.lnklblAssetClasses.Name = "lnklblAssetClasses"
        Me.lnklblAssetClasses.Size = New System.Drawing.Size(126, 24)
        Me.lnklblAssetClasses.TabIndex = 4
        Me.lnklblAssetClasses.TabStop = True
        Me.lnklblAssetClasses.Text = "Asset Classes"
        Me.lnklblAssetClasses.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 27)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "SETUP"
        '
        'lnklblGeneralLedger
        '
        Me.lnklblGeneralLedger.AutoSize = True
        Me.lnklblGeneralLedger.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblGeneralLedger.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblGeneralLedger.LinkColor = System.Drawing.Color.Black
        Me.lnklblGeneralLedger.Location = New System.Drawing.Point(202, 99)
        Me.lnklblGeneralLedger.Name = "lnklblGeneralLedger"
        Me.lnklblGeneralLedger.Size = New System.Drawing.Size(246, 24)
        Me.lnklblGeneralLedger.TabIndex = 0
        Me.lnklblGeneralLedger.TabStop = True
        Me.lnklblGeneralLedger.Text = "General Ledger of Accounts"
        Me.lnklblGeneralLedger.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblTaxes
        '
        Me.lnklblTaxes.AutoSize = True
        Me.lnklblTaxes.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblTaxes.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblTaxes.LinkColor = System.Drawing.Color.Black
        Me.lnklblTaxes.Location = New System.Drawing.Point(202, 435)
        Me.lnklblTaxes.Name = "lnklblTaxes"
        Me.lnklblTaxes.Size = New System.Drawing.Size(62, 24)
        Me.lnklblTaxes.TabIndex = 6
        Me.lnklblTaxes.TabStop = True
        Me.lnklblTaxes.Text = "Taxes"
        Me.lnklblTaxes.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnklblAssetAllocationCats
        '
        Me.lnklblAssetAllocationCats.AutoSize = True
        Me.lnklblAssetAllocationCats.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblAssetAllocationCats.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblAssetAllocationCats.LinkColor = System.Drawing.Color.Black
        Me.lnklblAssetAllocationCats.Location = New System.Drawing.Point(202, 379)
        Me.lnklblAssetAllocationCats.Name = "lnklblAssetAllocationCats"
        Me.lnklblAssetAllocationCats.Size = New System.Drawing.Size(238, 24)
        Me.lnklblAssetAllocationCats.TabIndex = 5
        Me.lnklblAssetAllocationCats.TabStop = True
        Me.lnklblAssetAllocationCats.Text = "Asset Allocation Categories"
        Me.lnklblAssetAllocationCats.VisitedLinkColor = System.Drawing.Color.Black
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 2)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(176, 138)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(421, 2)
        Me.GroupBox6.TabIndex = 43
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(84, 194)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox5.TabIndex = 47
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(84, 250)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox2.TabIndex = 48
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(84, 306)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox3.TabIndex = 49
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(84, 362)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox4.TabIndex = 50
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(84, 418)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox7.TabIndex = 51
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(84, 474)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(513, 2)
        Me.GroupBox8.TabIndex = 52
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "GroupBox8"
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
        Me.PictureBox2.Image = Global.My.Resources.Resources.Symbol_Configuration
        Me.PictureBox2.Location = New System.Drawing.Point(100, 113)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox2.TabIndex = 53
        Me.PictureBox2.TabStop = False
        '
        'UclSetupPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnklblAssetAllocationCats)
        Me.Controls.Add(Me.lnklblTaxes)
        Me.Controls.Add(Me.lnklblBack)
        Me.Controls.Add(Me.lnklblBusinessCards)
        Me.Controls.Add(Me.lnklblExchanges)
        Me.Controls.Add(Me.lnklblBankAccounts)
        Me.Controls.Add(Me.lnklblAssetClasses)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnklblGeneralLedger)
        Me.Name = "UclSetupPanel"
        Me.Size = New System.Drawing.Size(680, 589)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lnklblBack As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBusinessCards As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblExchanges As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblBankAccounts As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblAssetClasses As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnklblGeneralLedger As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblTaxes As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblAssetAllocationCats As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
