Imports System.Windows.Forms

Partial Class FrmGeneralLedger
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkExpandAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCollapseAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditAccount As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrintAccountStructure As System.Windows.Forms.LinkLabel
    Friend WithEvents trvGeneralLedger As System.Windows.Forms.TreeView
    Friend WithEvents chkShowHiddenAccounts As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtRollsTo As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtParent As System.Windows.Forms.TextBox
    Friend WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel As System.Windows.Forms.TextBox
    Friend WithEvents cbxCurrentBalance As CurrencyBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lnkAddAccount As System.Windows.Forms.LinkLabel
    Friend WithEvents DclDeductionRate As DecimalTextBox
    Friend WithEvents chkTaxable As System.Windows.Forms.CheckBox
    Friend WithEvents LblExpense As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lnkRemove As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGeneralLedger))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lnkRemove = New System.Windows.Forms.LinkLabel
        Me.lnkAddAccount = New System.Windows.Forms.LinkLabel
        Me.chkShowHiddenAccounts = New System.Windows.Forms.CheckBox
        Me.lnkPrintAccountStructure = New System.Windows.Forms.LinkLabel
        Me.lnkEditAccount = New System.Windows.Forms.LinkLabel
        Me.lnkCollapseAll = New System.Windows.Forms.LinkLabel
        Me.lnkExpandAll = New System.Windows.Forms.LinkLabel
        Me.txtRollsTo = New System.Windows.Forms.TextBox
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.txtParent = New System.Windows.Forms.TextBox
        Me.txtType = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtLevel = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.trvGeneralLedger = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.chkTaxable = New System.Windows.Forms.CheckBox
        Me.LblExpense = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.DclDeductionRate = New DecimalTextBox
        Me.cbxCurrentBalance = New CurrencyBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(31, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(841, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "This screen displays the full structure of accounts. You can view details of the activity on any detail account by double clicking on it."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(712, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "General Ledger of Accounts"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 60)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.Symbol_Search
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(834, 308)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(166, 25)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "   View Account Ledger"
        Me.ToolTip1.SetToolTip(Me.Button1, "Click on this button to view all of the activity on the selected account")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(834, 22)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save any changes")
        '
        'btnExit
        '
        Me.btnExit.Image = My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(920, 22)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit and close this screen")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.lnkRemove)
        Me.GroupBox3.Controls.Add(Me.DclDeductionRate)
        Me.GroupBox3.Controls.Add(Me.lnkAddAccount)
        Me.GroupBox3.Controls.Add(Me.cbxCurrentBalance)
        Me.GroupBox3.Controls.Add(Me.chkShowHiddenAccounts)
        Me.GroupBox3.Controls.Add(Me.lnkPrintAccountStructure)
        Me.GroupBox3.Controls.Add(Me.lnkEditAccount)
        Me.GroupBox3.Controls.Add(Me.lnkCollapseAll)
        Me.GroupBox3.Controls.Add(Me.lnkExpandAll)
        Me.GroupBox3.Controls.Add(Me.txtRollsTo)
        Me.GroupBox3.Controls.Add(Me.txtNotes)
        Me.GroupBox3.Controls.Add(Me.txtParent)
        Me.GroupBox3.Controls.Add(Me.txtType)
        Me.GroupBox3.Controls.Add(Me.txtName)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtLevel)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtNumber)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.trvGeneralLedger)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.chkTaxable)
        Me.GroupBox3.Controls.Add(Me.LblExpense)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1008, 536)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'lnkRemove
        '
        Me.lnkRemove.Location = New System.Drawing.Point(327, 504)
        Me.lnkRemove.Name = "lnkRemove"
        Me.lnkRemove.Size = New System.Drawing.Size(96, 23)
        Me.lnkRemove.TabIndex = 5
        Me.lnkRemove.TabStop = True
        Me.lnkRemove.Text = "Remove Account"
        Me.ToolTip1.SetToolTip(Me.lnkRemove, "Click here to remove the selected account")
        '
        'lnkAddAccount
        '
        Me.lnkAddAccount.Location = New System.Drawing.Point(169, 504)
        Me.lnkAddAccount.Name = "lnkAddAccount"
        Me.lnkAddAccount.Size = New System.Drawing.Size(72, 23)
        Me.lnkAddAccount.TabIndex = 3
        Me.lnkAddAccount.TabStop = True
        Me.lnkAddAccount.Text = "Add Account"
        Me.ToolTip1.SetToolTip(Me.lnkAddAccount, "Click here to add a new account")
        '
        'chkShowHiddenAccounts
        '
        Me.chkShowHiddenAccounts.Location = New System.Drawing.Point(136, 16)
        Me.chkShowHiddenAccounts.Name = "chkShowHiddenAccounts"
        Me.chkShowHiddenAccounts.Size = New System.Drawing.Size(176, 24)
        Me.chkShowHiddenAccounts.TabIndex = 0
        Me.chkShowHiddenAccounts.Text = "Show Hidden Accounts"
        Me.ToolTip1.SetToolTip(Me.chkShowHiddenAccounts, "Check this box to show hidden inactive accounts")
        '
        'lnkPrintAccountStructure
        '
        Me.lnkPrintAccountStructure.Location = New System.Drawing.Point(429, 504)
        Me.lnkPrintAccountStructure.Name = "lnkPrintAccountStructure"
        Me.lnkPrintAccountStructure.Size = New System.Drawing.Size(120, 23)
        Me.lnkPrintAccountStructure.TabIndex = 6
        Me.lnkPrintAccountStructure.TabStop = True
        Me.lnkPrintAccountStructure.Text = "Print Account Structure"
        Me.ToolTip1.SetToolTip(Me.lnkPrintAccountStructure, "Click here to print the account structure")
        '
        'lnkEditAccount
        '
        Me.lnkEditAccount.Location = New System.Drawing.Point(249, 504)
        Me.lnkEditAccount.Name = "lnkEditAccount"
        Me.lnkEditAccount.Size = New System.Drawing.Size(72, 23)
        Me.lnkEditAccount.TabIndex = 4
        Me.lnkEditAccount.TabStop = True
        Me.lnkEditAccount.Text = "Edit Account"
        Me.ToolTip1.SetToolTip(Me.lnkEditAccount, "Click here to edit the selected account")
        '
        'lnkCollapseAll
        '
        Me.lnkCollapseAll.Location = New System.Drawing.Point(88, 504)
        Me.lnkCollapseAll.Name = "lnkCollapseAll"
        Me.lnkCollapseAll.Size = New System.Drawing.Size(72, 23)
        Me.lnkCollapseAll.TabIndex = 2
        Me.lnkCollapseAll.TabStop = True
        Me.lnkCollapseAll.Text = "Collapse All"
        Me.ToolTip1.SetToolTip(Me.lnkCollapseAll, "Click here to fully collapse the list of accounts shown above")
        '
        'lnkExpandAll
        '
        Me.lnkExpandAll.Location = New System.Drawing.Point(8, 504)
        Me.lnkExpandAll.Name = "lnkExpandAll"
        Me.lnkExpandAll.Size = New System.Drawing.Size(72, 23)
        Me.lnkExpandAll.TabIndex = 1
        Me.lnkExpandAll.TabStop = True
        Me.lnkExpandAll.Text = "Expand All"
        Me.ToolTip1.SetToolTip(Me.lnkExpandAll, "Click here to fully expand the list of accounts shown above")
        '
        'txtRollsTo
        '
        Me.txtRollsTo.Location = New System.Drawing.Point(800, 248)
        Me.txtRollsTo.Name = "txtRollsTo"
        Me.txtRollsTo.ReadOnly = True
        Me.txtRollsTo.Size = New System.Drawing.Size(200, 21)
        Me.txtRollsTo.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txtRollsTo, "This is the number of the account to which this account's balance will roll at the end of the financial period")
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(800, 224)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.Size = New System.Drawing.Size(200, 21)
        Me.txtNotes.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtNotes, "This field shows a list of the account notes associated with this account")
        '
        'txtParent
        '
        Me.txtParent.Location = New System.Drawing.Point(800, 200)
        Me.txtParent.Name = "txtParent"
        Me.txtParent.ReadOnly = True
        Me.txtParent.Size = New System.Drawing.Size(200, 21)
        Me.txtParent.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtParent, "This is the account number of the parent of the seleted account")
        '
        'txtType
        '
        Me.txtType.Location = New System.Drawing.Point(800, 152)
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(200, 21)
        Me.txtType.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtType, "This field displays the account type, which is either asset, liability, equity, income or expense")
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(800, 104)
        Me.txtName.Multiline = True
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(200, 40)
        Me.txtName.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtName, "This area displays the full name of the selected account")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(692, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 23)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Name:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLevel
        '
        Me.txtLevel.Location = New System.Drawing.Point(800, 80)
        Me.txtLevel.Name = "txtLevel"
        Me.txtLevel.ReadOnly = True
        Me.txtLevel.Size = New System.Drawing.Size(200, 21)
        Me.txtLevel.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtLevel, "This field displays the level of the selected account")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(692, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Level:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(800, 56)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Size = New System.Drawing.Size(200, 21)
        Me.txtNumber.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtNumber, "This field displays the unique number of the selected account")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(692, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Number:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(696, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Details of Selected Account"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Account Structure"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trvGeneralLedger
        '
        Me.trvGeneralLedger.ImageIndex = 0
        Me.trvGeneralLedger.ImageList = Me.ImageList1
        Me.trvGeneralLedger.Location = New System.Drawing.Point(3, 56)
        Me.trvGeneralLedger.Name = "trvGeneralLedger"
        Me.trvGeneralLedger.SelectedImageIndex = 0
        Me.trvGeneralLedger.Size = New System.Drawing.Size(680, 440)
        Me.trvGeneralLedger.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(692, 248)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 23)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Rolls Over to:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(692, 200)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 23)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Parent:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(692, 224)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 23)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Notes:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(692, 176)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 23)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Current Balance:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(692, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 23)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Type:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkTaxable
        '
        Me.chkTaxable.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTaxable.Location = New System.Drawing.Point(689, 271)
        Me.chkTaxable.Name = "chkTaxable"
        Me.chkTaxable.Size = New System.Drawing.Size(125, 22)
        Me.chkTaxable.TabIndex = 55
        Me.chkTaxable.Text = "Taxable"
        Me.chkTaxable.UseVisualStyleBackColor = True
        Me.chkTaxable.Visible = False
        '
        'LblExpense
        '
        Me.LblExpense.Location = New System.Drawing.Point(692, 272)
        Me.LblExpense.Name = "LblExpense"
        Me.LblExpense.Size = New System.Drawing.Size(120, 23)
        Me.LblExpense.TabIndex = 28
        Me.LblExpense.Text = "Deduction Rate (%):"
        Me.LblExpense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblExpense.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'DclDeductionRate
        '
        Me.DclDeductionRate.DecimalPlaces = 2
        Me.DclDeductionRate.EnforceDecimalPlaces = False
        Me.DclDeductionRate.Location = New System.Drawing.Point(800, 272)
        Me.DclDeductionRate.Name = "DclDeductionRate"
        Me.DclDeductionRate.ReadOnly = True
        Me.DclDeductionRate.Size = New System.Drawing.Size(200, 21)
        Me.DclDeductionRate.TabIndex = 15
        Me.DclDeductionRate.Text = "0.00"
        Me.DclDeductionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DclDeductionRate.Visible = False
        '
        'cbxCurrentBalance
        '
        Me.cbxCurrentBalance.DecimalPlaces = 2
        Me.cbxCurrentBalance.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCurrentBalance.EnforceDecimalPlaces = False
        Me.cbxCurrentBalance.Location = New System.Drawing.Point(800, 176)
        Me.cbxCurrentBalance.Name = "cbxCurrentBalance"
        Me.cbxCurrentBalance.ReadOnly = True
        Me.cbxCurrentBalance.Size = New System.Drawing.Size(200, 21)
        Me.cbxCurrentBalance.TabIndex = 11
        Me.cbxCurrentBalance.Text = "$ 0.00"
        Me.cbxCurrentBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxCurrentBalance, "This is the current balance of the selected account")
        '
        'FrmGeneralLedger
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmGeneralLedger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "General Ledger of Accounts"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
