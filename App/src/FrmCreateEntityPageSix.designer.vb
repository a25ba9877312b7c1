Partial Class FrmCreateEntityPageSix
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtDataDirectory As System.Windows.Forms.TextBox
    Friend WithEvents txtAttachmentsDirectory As System.Windows.Forms.TextBox
    Friend WithEvents txtBackupDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lnkBrowseDataDirectory As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBrowseAttachmentDirectory As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBrowseBackupDirectory As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents fbdData As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreateEntityPageSix))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtConfirmPassword = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lnkBrowseBackupDirectory = New System.Windows.Forms.LinkLabel
        Me.lnkBrowseAttachmentDirectory = New System.Windows.Forms.LinkLabel
        Me.lnkBrowseDataDirectory = New System.Windows.Forms.LinkLabel
        Me.txtBackupDirectory = New System.Windows.Forms.TextBox
        Me.txtAttachmentsDirectory = New System.Windows.Forms.TextBox
        Me.txtDataDirectory = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.fbdData = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(7, -10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(608, 70)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(584, 23)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Step 6 - Please enter password and assign directories"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.txtConfirmPassword)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lnkBrowseBackupDirectory)
        Me.GroupBox2.Controls.Add(Me.lnkBrowseAttachmentDirectory)
        Me.GroupBox2.Controls.Add(Me.lnkBrowseDataDirectory)
        Me.GroupBox2.Controls.Add(Me.txtBackupDirectory)
        Me.GroupBox2.Controls.Add(Me.txtAttachmentsDirectory)
        Me.GroupBox2.Controls.Add(Me.txtDataDirectory)
        Me.GroupBox2.Controls.Add(Me.txtPassword)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 281)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.Location = New System.Drawing.Point(264, 106)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPassword.Size = New System.Drawing.Size(152, 21)
        Me.txtConfirmPassword.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(136, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 23)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Confirm Password:"
        '
        'lnkBrowseBackupDirectory
        '
        Me.lnkBrowseBackupDirectory.Location = New System.Drawing.Point(422, 205)
        Me.lnkBrowseBackupDirectory.Name = "lnkBrowseBackupDirectory"
        Me.lnkBrowseBackupDirectory.Size = New System.Drawing.Size(56, 23)
        Me.lnkBrowseBackupDirectory.TabIndex = 8
        Me.lnkBrowseBackupDirectory.TabStop = True
        Me.lnkBrowseBackupDirectory.Text = "Browse"
        '
        'lnkBrowseAttachmentDirectory
        '
        Me.lnkBrowseAttachmentDirectory.Location = New System.Drawing.Point(422, 181)
        Me.lnkBrowseAttachmentDirectory.Name = "lnkBrowseAttachmentDirectory"
        Me.lnkBrowseAttachmentDirectory.Size = New System.Drawing.Size(56, 23)
        Me.lnkBrowseAttachmentDirectory.TabIndex = 6
        Me.lnkBrowseAttachmentDirectory.TabStop = True
        Me.lnkBrowseAttachmentDirectory.Text = "Browse"
        '
        'lnkBrowseDataDirectory
        '
        Me.lnkBrowseDataDirectory.Location = New System.Drawing.Point(422, 157)
        Me.lnkBrowseDataDirectory.Name = "lnkBrowseDataDirectory"
        Me.lnkBrowseDataDirectory.Size = New System.Drawing.Size(56, 23)
        Me.lnkBrowseDataDirectory.TabIndex = 4
        Me.lnkBrowseDataDirectory.TabStop = True
        Me.lnkBrowseDataDirectory.Text = "Browse"
        '
        'txtBackupDirectory
        '
        Me.txtBackupDirectory.Location = New System.Drawing.Point(264, 205)
        Me.txtBackupDirectory.Name = "txtBackupDirectory"
        Me.txtBackupDirectory.Size = New System.Drawing.Size(152, 21)
        Me.txtBackupDirectory.TabIndex = 7
        '
        'txtAttachmentsDirectory
        '
        Me.txtAttachmentsDirectory.Location = New System.Drawing.Point(264, 181)
        Me.txtAttachmentsDirectory.Name = "txtAttachmentsDirectory"
        Me.txtAttachmentsDirectory.Size = New System.Drawing.Size(152, 21)
        Me.txtAttachmentsDirectory.TabIndex = 5
        '
        'txtDataDirectory
        '
        Me.txtDataDirectory.Location = New System.Drawing.Point(264, 157)
        Me.txtDataDirectory.Name = "txtDataDirectory"
        Me.txtDataDirectory.Size = New System.Drawing.Size(152, 21)
        Me.txtDataDirectory.TabIndex = 3
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(264, 82)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(152, 21)
        Me.txtPassword.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(136, 205)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 23)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Backup Directory:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(136, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 23)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Attachments Directory:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(136, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 23)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Data Directory:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(136, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Password:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(61, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(526, 50)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Controls.Add(Me.btnBack)
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 342)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 64)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = Global.My.Resources.Resources.Navigation_Green_Right
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.Location = New System.Drawing.Point(520, 24)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 25)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Finish       "
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnNext, "Click here to Finish the setup")
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Image = Global.My.Resources.Resources.Navigation_Green_Left
        Me.btnBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.Location = New System.Drawing.Point(6, 24)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(80, 25)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "       Back"
        Me.btnBack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnBack, "Click here to go Back to the previous step")
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(264, 24)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Click here to Cancel the setup")
        '
        'FrmCreateEntityPageSix
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(622, 412)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(630, 420)
        Me.Name = "FrmCreateEntityPageSix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Final Step"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
