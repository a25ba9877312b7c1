Partial Class FrmTenant
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents ToolTip1 As ManageInvestToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTenant))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.atcAttachments = New AttachmentsControl
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.dclRentReviewDate = New DateControl
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboIncludesTax = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbxAnnualRent = New CurrencyBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbxAmountPayable = New CurrencyBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboRentPayable = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dclRentStartDate = New DateControl
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtTenancyAgreementTerms = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.txtMiddleName = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblMiddleName = New System.Windows.Forms.Label
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.bclTenant = New BusinessCardLine
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(728, 70)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(16, 32)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(520, 23)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Asset Tenant"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 61)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(728, 384)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.atcAttachments)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Location = New System.Drawing.Point(440, 176)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(280, 200)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        '
        'atcAttachments
        '
        Me.atcAttachments.Location = New System.Drawing.Point(16, 40)
        Me.atcAttachments.Name = "atcAttachments"
        Me.atcAttachments.Size = New System.Drawing.Size(248, 136)
        Me.atcAttachments.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 23)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Attachments:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.dclRentReviewDate)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.cboIncludesTax)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.cbxAnnualRent)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.cbxAmountPayable)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.cboRentPayable)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.dclRentStartDate)
        Me.GroupBox7.Location = New System.Drawing.Point(440, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(280, 168)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'dclRentReviewDate
        '
        Me.dclRentReviewDate.DateValue = New Date(CType(0, Long))
        Me.dclRentReviewDate.Location = New System.Drawing.Point(120, 136)
        Me.dclRentReviewDate.Name = "dclRentReviewDate"
        Me.dclRentReviewDate.ReadOnly = False
        Me.dclRentReviewDate.SeparatorCharacter = "/"
        Me.dclRentReviewDate.Size = New System.Drawing.Size(112, 24)
        Me.dclRentReviewDate.TabIndex = 5
        Me.dclRentReviewDate.ToolTipText = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 23)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Rent Review Date: *"
        '
        'cboIncludesTax
        '
        Me.cboIncludesTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIncludesTax.Location = New System.Drawing.Point(120, 112)
        Me.cboIncludesTax.Name = "cboIncludesTax"
        Me.cboIncludesTax.Size = New System.Drawing.Size(114, 21)
        Me.cboIncludesTax.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 23)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Includes Tax:"
        '
        'cbxAnnualRent
        '
        Me.cbxAnnualRent.DecimalPlaces = 2
        Me.cbxAnnualRent.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAnnualRent.Enabled = False
        Me.cbxAnnualRent.EnforceDecimalPlaces = False
        Me.cbxAnnualRent.Location = New System.Drawing.Point(120, 88)
        Me.cbxAnnualRent.Name = "cbxAnnualRent"
        Me.cbxAnnualRent.Size = New System.Drawing.Size(112, 20)
        Me.cbxAnnualRent.TabIndex = 3
        Me.cbxAnnualRent.Text = "$ 0.00"
        Me.cbxAnnualRent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 23)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Annual Rent:"
        '
        'cbxAmountPayable
        '
        Me.cbxAmountPayable.DecimalPlaces = 2
        Me.cbxAmountPayable.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAmountPayable.EnforceDecimalPlaces = False
        Me.cbxAmountPayable.Location = New System.Drawing.Point(120, 64)
        Me.cbxAmountPayable.Name = "cbxAmountPayable"
        Me.cbxAmountPayable.Size = New System.Drawing.Size(112, 20)
        Me.cbxAmountPayable.TabIndex = 2
        Me.cbxAmountPayable.Text = "$ 0.00"
        Me.cbxAmountPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Amount Payable:"
        '
        'cboRentPayable
        '
        Me.cboRentPayable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRentPayable.Location = New System.Drawing.Point(120, 40)
        Me.cboRentPayable.Name = "cboRentPayable"
        Me.cboRentPayable.Size = New System.Drawing.Size(114, 21)
        Me.cboRentPayable.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Rent Payable:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Rent Start Date: *"
        '
        'dclRentStartDate
        '
        Me.dclRentStartDate.DateValue = New Date(CType(0, Long))
        Me.dclRentStartDate.Location = New System.Drawing.Point(120, 16)
        Me.dclRentStartDate.Name = "dclRentStartDate"
        Me.dclRentStartDate.ReadOnly = False
        Me.dclRentStartDate.SeparatorCharacter = "/"
        Me.dclRentStartDate.Size = New System.Drawing.Size(112, 24)
        Me.dclRentStartDate.TabIndex = 0
        Me.dclRentStartDate.ToolTipText = ""
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtTenancyAgreementTerms)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(424, 200)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'txtTenancyAgreementTerms
        '
        Me.txtTenancyAgreementTerms.Location = New System.Drawing.Point(112, 40)
        Me.txtTenancyAgreementTerms.Name = "txtTenancyAgreementTerms"
        Me.txtTenancyAgreementTerms.Size = New System.Drawing.Size(280, 144)
        Me.txtTenancyAgreementTerms.TabIndex = 0
        Me.txtTenancyAgreementTerms.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Tenancy Agreement Terms:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtSurname)
        Me.GroupBox5.Controls.Add(Me.txtMiddleName)
        Me.GroupBox5.Controls.Add(Me.txtFirstName)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.lblMiddleName)
        Me.GroupBox5.Controls.Add(Me.lblFirstName)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(424, 120)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'txtSurname
        '
        Me.txtSurname.Location = New System.Drawing.Point(112, 64)
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.ReadOnly = True
        Me.txtSurname.Size = New System.Drawing.Size(186, 20)
        Me.txtSurname.TabIndex = 2
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Location = New System.Drawing.Point(112, 40)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.ReadOnly = True
        Me.txtMiddleName.Size = New System.Drawing.Size(186, 20)
        Me.txtMiddleName.TabIndex = 1
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(112, 16)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.ReadOnly = True
        Me.txtFirstName.Size = New System.Drawing.Size(186, 20)
        Me.txtFirstName.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 23)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Surname:"
        '
        'lblMiddleName
        '
        Me.lblMiddleName.Location = New System.Drawing.Point(16, 39)
        Me.lblMiddleName.Name = "lblMiddleName"
        Me.lblMiddleName.Size = New System.Drawing.Size(100, 23)
        Me.lblMiddleName.TabIndex = 1
        Me.lblMiddleName.Text = "Middle Name:"
        '
        'lblFirstName
        '
        Me.lblFirstName.Location = New System.Drawing.Point(16, 16)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(100, 23)
        Me.lblFirstName.TabIndex = 0
        Me.lblFirstName.Text = "First Name:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.bclTenant)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(424, 48)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Business Card: *"
        '
        'bclTenant
        '
        Me.bclTenant.Card = Nothing
        Me.bclTenant.Location = New System.Drawing.Point(112, 16)
        Me.bclTenant.Name = "bclTenant"
        Me.bclTenant.Size = New System.Drawing.Size(296, 24)
        Me.bclTenant.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnSave)
        Me.GroupBox3.Controls.Add(Me.btnExit)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 447)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(728, 56)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(542, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(630, 20)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'FrmTenant
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(742, 507)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTenant"
        Me.Text = "Asset Tenants"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dclRentReviewDate As DateControl
    Friend WithEvents cboIncludesTax As System.Windows.Forms.ComboBox
    Friend WithEvents cbxAnnualRent As CurrencyBox
    Friend WithEvents cbxAmountPayable As CurrencyBox
    Friend WithEvents cboRentPayable As System.Windows.Forms.ComboBox
    Friend WithEvents dclRentStartDate As DateControl
    Friend WithEvents atcAttachments As AttachmentsControl
    Friend WithEvents txtTenancyAgreementTerms As System.Windows.Forms.RichTextBox
    Friend WithEvents bclTenant As BusinessCardLine
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents lblMiddleName As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox

#End Region

End Class
