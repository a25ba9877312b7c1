Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTopHeader As System.Windows.Forms.Label
    Friend WithEvents btnSaveAndExit As System.Windows.Forms.Button
    Friend WithEvents lnkOff As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOn As System.Windows.Forms.LinkLabel
    Friend WithEvents txtPasswordProtection As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbCulture As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents dtcLastBackupDate As DateControl
    Friend WithEvents txtVersionLetter As System.Windows.Forms.TextBox
    Friend WithEvents txtVersionNumber As System.Windows.Forms.TextBox
    Friend WithEvents fslAttachmentsFolder As FolderSelector
    Friend WithEvents fslBackupFolder As FolderSelector
    Friend WithEvents fslDataSourceFolder As FolderSelector
    Friend WithEvents dtcAccountingEndDate As DateControl
    Friend WithEvents dtcAccountingStartDate As DateControl
    Friend WithEvents txtConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents dtcDateFormed As DateControl
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAffiliateSpecialOffer As System.Windows.Forms.CheckBox
    Friend WithEvents chkAffiliateNews As System.Windows.Forms.CheckBox
    Friend WithEvents chkElsaRexSpecialOffer As System.Windows.Forms.CheckBox
    Friend WithEvents chkElsaRexNews As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RadClassicMenu As System.Windows.Forms.RadioButton
    Friend WithEvents RadStandardMenu As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents cmbBaseCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents RadToolTipNo As System.Windows.Forms.RadioButton
    Friend WithEvents RadToolTipYes As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblTopHeader = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnSaveAndExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.RadToolTipNo = New System.Windows.Forms.RadioButton
        Me.RadToolTipYes = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.RadClassicMenu = New System.Windows.Forms.RadioButton
        Me.RadStandardMenu = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cmbBaseCurrency = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lnkOff = New System.Windows.Forms.LinkLabel
        Me.lnkOn = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPasswordProtection = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbCulture = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtcAccountingEndDate = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtcAccountingStartDate = New DateControl
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtConfirmPassword = New System.Windows.Forms.TextBox
        Me.dtcDateFormed = New DateControl
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkAffiliateSpecialOffer = New System.Windows.Forms.CheckBox
        Me.chkAffiliateNews = New System.Windows.Forms.CheckBox
        Me.chkElsaRexSpecialOffer = New System.Windows.Forms.CheckBox
        Me.chkElsaRexNews = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtVersionLetter = New System.Windows.Forms.TextBox
        Me.fslBackupFolder = New FolderSelector
        Me.fslAttachmentsFolder = New FolderSelector
        Me.txtVersionNumber = New System.Windows.Forms.TextBox
        Me.fslDataSourceFolder = New FolderSelector
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.dtcLastBackupDate = New DateControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblTopHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(6, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(729, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblTopHeader
        '
        Me.lblTopHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopHeader.Location = New System.Drawing.Point(16, 32)
        Me.lblTopHeader.Name = "lblTopHeader"
        Me.lblTopHeader.Size = New System.Drawing.Size(376, 23)
        Me.lblTopHeader.TabIndex = 0
        Me.lblTopHeader.Text = "Settings"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.btnApply)
        Me.GroupBox2.Controls.Add(Me.btnSaveAndExit)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 458)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(729, 60)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(492, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 25)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "       Cancel && Exit"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Button1, "Click here to exit from this screen without saving any changes")
        '
        'btnApply
        '
        Me.btnApply.Image = Global.My.Resources.Resources.Clipboard_Check
        Me.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApply.Location = New System.Drawing.Point(364, 24)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(104, 25)
        Me.btnApply.TabIndex = 2
        Me.btnApply.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.btnApply, "Click here to apply changes")
        '
        'btnSaveAndExit
        '
        Me.btnSaveAndExit.Image = Global.My.Resources.Resources.Floppy
        Me.btnSaveAndExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveAndExit.Location = New System.Drawing.Point(612, 24)
        Me.btnSaveAndExit.Name = "btnSaveAndExit"
        Me.btnSaveAndExit.Size = New System.Drawing.Size(104, 25)
        Me.btnSaveAndExit.TabIndex = 0
        Me.btnSaveAndExit.Text = "       Save && Exit"
        Me.btnSaveAndExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnSaveAndExit, "Click here to save changes and exit from this screen")
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox3.Controls.Add(Me.GroupBox8)
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 60)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(729, 399)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.RadToolTipNo)
        Me.GroupBox8.Controls.Add(Me.RadToolTipYes)
        Me.GroupBox8.Location = New System.Drawing.Point(355, 242)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(368, 67)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Display Settings"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(42, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(147, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Show help bubbles (tooltips)?"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadToolTipNo
        '
        Me.RadToolTipNo.AutoSize = True
        Me.RadToolTipNo.Location = New System.Drawing.Point(123, 41)
        Me.RadToolTipNo.Name = "RadToolTipNo"
        Me.RadToolTipNo.Size = New System.Drawing.Size(38, 17)
        Me.RadToolTipNo.TabIndex = 1
        Me.RadToolTipNo.Text = "No"
        Me.RadToolTipNo.UseVisualStyleBackColor = True
        '
        'RadToolTipYes
        '
        Me.RadToolTipYes.AutoSize = True
        Me.RadToolTipYes.Checked = True
        Me.RadToolTipYes.Location = New System.Drawing.Point(45, 41)
        Me.RadToolTipYes.Name = "RadToolTipYes"
        Me.RadToolTipYes.Size = New System.Drawing.Size(42, 17)
        Me.RadToolTipYes.TabIndex = 0
        Me.RadToolTipYes.TabStop = True
        Me.RadToolTipYes.Text = "Yes"
        Me.RadToolTipYes.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RadClassicMenu)
        Me.GroupBox7.Controls.Add(Me.RadStandardMenu)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 312)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(343, 74)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Menu Settings"
        '
        'RadClassicMenu
        '
        Me.RadClassicMenu.AutoSize = True
        Me.RadClassicMenu.Location = New System.Drawing.Point(27, 43)
        Me.RadClassicMenu.Name = "RadClassicMenu"
        Me.RadClassicMenu.Size = New System.Drawing.Size(107, 17)
        Me.RadClassicMenu.TabIndex = 1
        Me.RadClassicMenu.Text = "Use Classic Menu"
        Me.RadClassicMenu.UseVisualStyleBackColor = True
        '
        'RadStandardMenu
        '
        Me.RadStandardMenu.AutoSize = True
        Me.RadStandardMenu.Checked = True
        Me.RadStandardMenu.Location = New System.Drawing.Point(27, 20)
        Me.RadStandardMenu.Name = "RadStandardMenu"
        Me.RadStandardMenu.Size = New System.Drawing.Size(194, 17)
        Me.RadStandardMenu.TabIndex = 0
        Me.RadStandardMenu.TabStop = True
        Me.RadStandardMenu.Text = "Use Standard ElsaRex Menu"
        Me.RadStandardMenu.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmbBaseCurrency)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.txtName)
        Me.GroupBox6.Controls.Add(Me.lnkOff)
        Me.GroupBox6.Controls.Add(Me.lnkOn)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.txtPasswordProtection)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.cmbCulture)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.cmbType)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.dtcAccountingEndDate)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.dtcAccountingStartDate)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.txtConfirmPassword)
        Me.GroupBox6.Controls.Add(Me.dtcDateFormed)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.txtPassword)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 11)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(343, 299)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "General Settings"
        '
        'cmbBaseCurrency
        '
        Me.cmbBaseCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaseCurrency.Location = New System.Drawing.Point(136, 117)
        Me.cmbBaseCurrency.Name = "cmbBaseCurrency"
        Me.cmbBaseCurrency.Size = New System.Drawing.Size(168, 21)
        Me.cmbBaseCurrency.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 117)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 23)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Base Currency:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(136, 21)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(168, 21)
        Me.txtName.TabIndex = 0
        '
        'lnkOff
        '
        Me.lnkOff.Location = New System.Drawing.Point(280, 189)
        Me.lnkOff.Name = "lnkOff"
        Me.lnkOff.Size = New System.Drawing.Size(24, 23)
        Me.lnkOff.TabIndex = 9
        Me.lnkOff.TabStop = True
        Me.lnkOff.Text = "Off"
        Me.lnkOff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOn
        '
        Me.lnkOn.Location = New System.Drawing.Point(250, 189)
        Me.lnkOn.Name = "lnkOn"
        Me.lnkOn.Size = New System.Drawing.Size(24, 23)
        Me.lnkOn.TabIndex = 8
        Me.lnkOn.TabStop = True
        Me.lnkOn.Text = "On"
        Me.lnkOn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 23)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Date Formed:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 23)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Password:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPasswordProtection
        '
        Me.txtPasswordProtection.Location = New System.Drawing.Point(136, 191)
        Me.txtPasswordProtection.Name = "txtPasswordProtection"
        Me.txtPasswordProtection.ReadOnly = True
        Me.txtPasswordProtection.Size = New System.Drawing.Size(112, 21)
        Me.txtPasswordProtection.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Culture:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(24, 191)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 23)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Password Protection:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(64, 247)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 23)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Start Date:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCulture
        '
        Me.cmbCulture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCulture.Location = New System.Drawing.Point(136, 45)
        Me.cmbCulture.Name = "cmbCulture"
        Me.cmbCulture.Size = New System.Drawing.Size(168, 21)
        Me.cmbCulture.Sorted = True
        Me.cmbCulture.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.Location = New System.Drawing.Point(136, 69)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(168, 21)
        Me.cmbType.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(64, 271)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 23)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "End Date:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtcAccountingEndDate
        '
        Me.dtcAccountingEndDate.DateValue = New Date(0)
        Me.dtcAccountingEndDate.Location = New System.Drawing.Point(136, 271)
        Me.dtcAccountingEndDate.Name = "dtcAccountingEndDate"
        Me.dtcAccountingEndDate.ReadOnly = False
        Me.dtcAccountingEndDate.SeparatorCharacter = "/"
        Me.dtcAccountingEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dtcAccountingEndDate.TabIndex = 11
        Me.dtcAccountingEndDate.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtcAccountingStartDate
        '
        Me.dtcAccountingStartDate.DateValue = New Date(0)
        Me.dtcAccountingStartDate.Location = New System.Drawing.Point(136, 247)
        Me.dtcAccountingStartDate.Name = "dtcAccountingStartDate"
        Me.dtcAccountingStartDate.ReadOnly = False
        Me.dtcAccountingStartDate.SeparatorCharacter = "/"
        Me.dtcAccountingStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dtcAccountingStartDate.TabIndex = 10
        Me.dtcAccountingStartDate.ToolTipText = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(24, 223)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 23)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Accounting Period"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.Location = New System.Drawing.Point(136, 167)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPassword.Size = New System.Drawing.Size(168, 21)
        Me.txtConfirmPassword.TabIndex = 6
        '
        'dtcDateFormed
        '
        Me.dtcDateFormed.DateValue = New Date(0)
        Me.dtcDateFormed.Location = New System.Drawing.Point(136, 93)
        Me.dtcDateFormed.Name = "dtcDateFormed"
        Me.dtcDateFormed.ReadOnly = False
        Me.dtcDateFormed.SeparatorCharacter = "/"
        Me.dtcDateFormed.Size = New System.Drawing.Size(128, 24)
        Me.dtcDateFormed.TabIndex = 3
        Me.dtcDateFormed.ToolTipText = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(24, 167)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 23)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Confirm Password:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(136, 143)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(168, 21)
        Me.txtPassword.TabIndex = 5
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.chkAffiliateSpecialOffer)
        Me.GroupBox5.Controls.Add(Me.chkAffiliateNews)
        Me.GroupBox5.Controls.Add(Me.chkElsaRexSpecialOffer)
        Me.GroupBox5.Controls.Add(Me.chkElsaRexNews)
        Me.GroupBox5.Location = New System.Drawing.Point(355, 312)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(367, 137)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Dynamic Content"
        Me.GroupBox5.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(300, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Please tick the items you would like to see in dynamic content"
        '
        'chkAffiliateSpecialOffer
        '
        Me.chkAffiliateSpecialOffer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAffiliateSpecialOffer.Location = New System.Drawing.Point(28, 113)
        Me.chkAffiliateSpecialOffer.Name = "chkAffiliateSpecialOffer"
        Me.chkAffiliateSpecialOffer.Size = New System.Drawing.Size(196, 17)
        Me.chkAffiliateSpecialOffer.TabIndex = 3
        Me.chkAffiliateSpecialOffer.Text = "Special Offers from Affiliates"
        Me.chkAffiliateSpecialOffer.UseVisualStyleBackColor = True
        '
        'chkAffiliateNews
        '
        Me.chkAffiliateNews.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAffiliateNews.Location = New System.Drawing.Point(28, 90)
        Me.chkAffiliateNews.Name = "chkAffiliateNews"
        Me.chkAffiliateNews.Size = New System.Drawing.Size(196, 17)
        Me.chkAffiliateNews.TabIndex = 2
        Me.chkAffiliateNews.Text = "News from Affiliates"
        Me.chkAffiliateNews.UseVisualStyleBackColor = True
        '
        'chkElsaRexSpecialOffer
        '
        Me.chkElsaRexSpecialOffer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkElsaRexSpecialOffer.Location = New System.Drawing.Point(28, 67)
        Me.chkElsaRexSpecialOffer.Name = "chkElsaRexSpecialOffer"
        Me.chkElsaRexSpecialOffer.Size = New System.Drawing.Size(196, 17)
        Me.chkElsaRexSpecialOffer.TabIndex = 1
        Me.chkElsaRexSpecialOffer.Text = "Special Offers from ElsaRex"
        Me.chkElsaRexSpecialOffer.UseVisualStyleBackColor = True
        '
        'chkElsaRexNews
        '
        Me.chkElsaRexNews.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkElsaRexNews.Location = New System.Drawing.Point(28, 44)
        Me.chkElsaRexNews.Name = "chkElsaRexNews"
        Me.chkElsaRexNews.Size = New System.Drawing.Size(196, 17)
        Me.chkElsaRexNews.TabIndex = 0
        Me.chkElsaRexNews.Text = "News from ElsaRex"
        Me.chkElsaRexNews.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtVersionLetter)
        Me.GroupBox4.Controls.Add(Me.fslBackupFolder)
        Me.GroupBox4.Controls.Add(Me.fslAttachmentsFolder)
        Me.GroupBox4.Controls.Add(Me.txtVersionNumber)
        Me.GroupBox4.Controls.Add(Me.fslDataSourceFolder)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.dtcLastBackupDate)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(355, 11)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(367, 228)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "File Settings"
        '
        'txtVersionLetter
        '
        Me.txtVersionLetter.Location = New System.Drawing.Point(137, 51)
        Me.txtVersionLetter.Name = "txtVersionLetter"
        Me.txtVersionLetter.ReadOnly = True
        Me.txtVersionLetter.Size = New System.Drawing.Size(168, 21)
        Me.txtVersionLetter.TabIndex = 1
        '
        'fslBackupFolder
        '
        Me.fslBackupFolder.Location = New System.Drawing.Point(137, 167)
        Me.fslBackupFolder.Name = "fslBackupFolder"
        Me.fslBackupFolder.Size = New System.Drawing.Size(224, 22)
        Me.fslBackupFolder.TabIndex = 4
        '
        'fslAttachmentsFolder
        '
        Me.fslAttachmentsFolder.Location = New System.Drawing.Point(137, 191)
        Me.fslAttachmentsFolder.Name = "fslAttachmentsFolder"
        Me.fslAttachmentsFolder.Size = New System.Drawing.Size(224, 22)
        Me.fslAttachmentsFolder.TabIndex = 5
        '
        'txtVersionNumber
        '
        Me.txtVersionNumber.Location = New System.Drawing.Point(137, 27)
        Me.txtVersionNumber.Name = "txtVersionNumber"
        Me.txtVersionNumber.ReadOnly = True
        Me.txtVersionNumber.Size = New System.Drawing.Size(168, 21)
        Me.txtVersionNumber.TabIndex = 0
        '
        'fslDataSourceFolder
        '
        Me.fslDataSourceFolder.Location = New System.Drawing.Point(137, 143)
        Me.fslDataSourceFolder.Name = "fslDataSourceFolder"
        Me.fslDataSourceFolder.Size = New System.Drawing.Size(224, 22)
        Me.fslDataSourceFolder.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(25, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 23)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Last Backup Date:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(25, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "File Version Number:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(25, 191)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 23)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Attachments Folder:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtcLastBackupDate
        '
        Me.dtcLastBackupDate.DateValue = New Date(0)
        Me.dtcLastBackupDate.Location = New System.Drawing.Point(137, 75)
        Me.dtcLastBackupDate.Name = "dtcLastBackupDate"
        Me.dtcLastBackupDate.ReadOnly = True
        Me.dtcLastBackupDate.SeparatorCharacter = "/"
        Me.dtcLastBackupDate.Size = New System.Drawing.Size(128, 24)
        Me.dtcLastBackupDate.TabIndex = 2
        Me.dtcLastBackupDate.ToolTipText = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(25, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "File Version Letter:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(25, 167)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 23)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Backup Folder:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(25, 143)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 23)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Data Source Folder:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(739, 521)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
