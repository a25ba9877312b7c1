Partial Class FrmBankAccounts
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBankAccounts))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblBankDetails = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.txtSwiftCode = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtBankCode = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtGLAccount = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkPrimary = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAccountName = New System.Windows.Forms.TextBox
        Me.txtAccountNumber = New System.Windows.Forms.TextBox
        Me.txtBranch = New System.Windows.Forms.TextBox
        Me.txtFinancialInstitutionName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lstBankAccounts = New System.Windows.Forms.ListBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbxCurrentBalance = New CurrencyBox
        Me.ctrAttachments = New AttachmentsControl
        Me.bclBusinessCard = New BusinessCardLine
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblBankDetails)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(688, 70)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'lblBankDetails
        '
        Me.lblBankDetails.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBankDetails.Location = New System.Drawing.Point(344, 32)
        Me.lblBankDetails.Name = "lblBankDetails"
        Me.lblBankDetails.Size = New System.Drawing.Size(328, 23)
        Me.lblBankDetails.TabIndex = 1
        Me.lblBankDetails.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bank Accounts"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 455)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(688, 60)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(496, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(592, 20)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'grpMain
        '
        Me.grpMain.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpMain.Controls.Add(Me.txtSwiftCode)
        Me.grpMain.Controls.Add(Me.Label11)
        Me.grpMain.Controls.Add(Me.txtBankCode)
        Me.grpMain.Controls.Add(Me.Label10)
        Me.grpMain.Controls.Add(Me.txtGLAccount)
        Me.grpMain.Controls.Add(Me.Label7)
        Me.grpMain.Controls.Add(Me.cbxCurrentBalance)
        Me.grpMain.Controls.Add(Me.Label9)
        Me.grpMain.Controls.Add(Me.Label8)
        Me.grpMain.Controls.Add(Me.ctrAttachments)
        Me.grpMain.Controls.Add(Me.chkPrimary)
        Me.grpMain.Controls.Add(Me.bclBusinessCard)
        Me.grpMain.Controls.Add(Me.Label6)
        Me.grpMain.Controls.Add(Me.txtAccountName)
        Me.grpMain.Controls.Add(Me.txtAccountNumber)
        Me.grpMain.Controls.Add(Me.txtBranch)
        Me.grpMain.Controls.Add(Me.txtFinancialInstitutionName)
        Me.grpMain.Controls.Add(Me.Label5)
        Me.grpMain.Controls.Add(Me.Label4)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Location = New System.Drawing.Point(7, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(464, 385)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'txtSwiftCode
        '
        Me.txtSwiftCode.Location = New System.Drawing.Point(160, 140)
        Me.txtSwiftCode.Name = "txtSwiftCode"
        Me.txtSwiftCode.Size = New System.Drawing.Size(168, 21)
        Me.txtSwiftCode.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtSwiftCode, "Enter the SWIFT code for this bank account")
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 23)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "SWIFT Code:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBankCode
        '
        Me.txtBankCode.Location = New System.Drawing.Point(160, 113)
        Me.txtBankCode.Name = "txtBankCode"
        Me.txtBankCode.Size = New System.Drawing.Size(168, 21)
        Me.txtBankCode.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtBankCode, "Enter a bank code or number if applicable")
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 114)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(152, 23)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Bank Code:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGLAccount
        '
        Me.txtGLAccount.Location = New System.Drawing.Point(163, 238)
        Me.txtGLAccount.Name = "txtGLAccount"
        Me.txtGLAccount.ReadOnly = True
        Me.txtGLAccount.Size = New System.Drawing.Size(168, 21)
        Me.txtGLAccount.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtGLAccount, "This is the number of the account representing " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "this bank account in the gen" & _
                "eral ledger")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(11, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 23)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "GL Account Number:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(11, 214)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 23)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Current Balance:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(11, 262)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 23)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Attachments:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkPrimary
        '
        Me.chkPrimary.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPrimary.Location = New System.Drawing.Point(11, 190)
        Me.chkPrimary.Name = "chkPrimary"
        Me.chkPrimary.Size = New System.Drawing.Size(168, 24)
        Me.chkPrimary.TabIndex = 7
        Me.chkPrimary.Text = "Is this the Primary account?"
        Me.ToolTip1.SetToolTip(Me.chkPrimary, "Check this box if this account is the primary bank account." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "There may only be one " & _
                "primary account.")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 23)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Business Card:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountName
        '
        Me.txtAccountName.Location = New System.Drawing.Point(160, 88)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(168, 21)
        Me.txtAccountName.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtAccountName, "Enter the name in which this account is held")
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Location = New System.Drawing.Point(160, 64)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(168, 21)
        Me.txtAccountNumber.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtAccountNumber, "Enter the account number for this account")
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(160, 40)
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(168, 21)
        Me.txtBranch.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtBranch, "Enter the name of the branch where the account is held")
        '
        'txtFinancialInstitutionName
        '
        Me.txtFinancialInstitutionName.Location = New System.Drawing.Point(160, 16)
        Me.txtFinancialInstitutionName.Name = "txtFinancialInstitutionName"
        Me.txtFinancialInstitutionName.Size = New System.Drawing.Size(168, 21)
        Me.txtFinancialInstitutionName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtFinancialInstitutionName, "Enter the name of the financial institution into this field")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Account Name:  *"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Account Number:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Branch:  *"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Financial Institution Name:  *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox3.Controls.Add(Me.lstBankAccounts)
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Location = New System.Drawing.Point(479, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 385)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'lstBankAccounts
        '
        Me.lstBankAccounts.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstBankAccounts.Location = New System.Drawing.Point(8, 16)
        Me.lstBankAccounts.Name = "lstBankAccounts"
        Me.lstBankAccounts.Size = New System.Drawing.Size(200, 277)
        Me.lstBankAccounts.TabIndex = 0
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(120, 341)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "       Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(120, 301)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(24, 341)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(24, 301)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 25)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "       Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Click here to add the ")
        Me.ToolTip1.IsBalloon = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(31, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(649, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Use this screen to add, edit or remove bank accounts used by this entity."
        '
        'cbxCurrentBalance
        '
        Me.cbxCurrentBalance.DecimalPlaces = 2
        Me.cbxCurrentBalance.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCurrentBalance.EnforceDecimalPlaces = False
        Me.cbxCurrentBalance.Location = New System.Drawing.Point(163, 214)
        Me.cbxCurrentBalance.Name = "cbxCurrentBalance"
        Me.cbxCurrentBalance.ReadOnly = True
        Me.cbxCurrentBalance.Size = New System.Drawing.Size(168, 21)
        Me.cbxCurrentBalance.TabIndex = 8
        Me.cbxCurrentBalance.Text = "$ 0.00"
        Me.cbxCurrentBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxCurrentBalance, "This is the current balance of this account according to transactions processed in" & _
                " Manage Invest")
        '
        'ctrAttachments
        '
        Me.ctrAttachments.Location = New System.Drawing.Point(163, 262)
        Me.ctrAttachments.Name = "ctrAttachments"
        Me.ctrAttachments.Size = New System.Drawing.Size(280, 104)
        Me.ctrAttachments.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.ctrAttachments, "Use this area to manage the attachments for this bank account")
        '
        'bclBusinessCard
        '
        Me.bclBusinessCard.Card = Nothing
        Me.bclBusinessCard.Location = New System.Drawing.Point(160, 167)
        Me.bclBusinessCard.Name = "bclBusinessCard"
        Me.bclBusinessCard.Size = New System.Drawing.Size(280, 24)
        Me.bclBusinessCard.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.bclBusinessCard, "Select the business card which represents this bank")
        '
        'FrmBankAccounts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(703, 522)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmBankAccounts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bank Accounts"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents txtSwiftCode As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtBankCode As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFinancialInstitutionName As System.Windows.Forms.TextBox
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents bclBusinessCard As BusinessCardLine
    Friend WithEvents chkPrimary As System.Windows.Forms.CheckBox
    Friend WithEvents lblBankDetails As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ctrAttachments As AttachmentsControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbxCurrentBalance As CurrencyBox
    Friend WithEvents txtGLAccount As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lstBankAccounts As System.Windows.Forms.ListBox
End Class
