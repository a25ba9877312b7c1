<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBankReconciliation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents LblBankAcct As System.Windows.Forms.Label
    Friend WithEvents CbxBankAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents LblBnkStmtBalance As System.Windows.Forms.Label
    Friend WithEvents CurBxBnkStmtBalance As CurrencyBox
    Friend WithEvents LblBankStmtDate As System.Windows.Forms.Label
    Friend WithEvents DCBankStmtDate As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CurBxManageInvestBnkStmtBalance As CurrencyBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CurBxDifference As CurrencyBox
    Friend WithEvents LblAttachments As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BttnEnterCashPayments As System.Windows.Forms.Button
    Friend WithEvents BttnEnterCashReceipt As System.Windows.Forms.Button
    Friend WithEvents PnlLineItems As System.Windows.Forms.Panel
    Friend WithEvents LblDesc As System.Windows.Forms.Label
    Friend WithEvents lblReconciled As System.Windows.Forms.Label
    Friend WithEvents LblDr As System.Windows.Forms.Label
    Friend WithEvents LblCR As System.Windows.Forms.Label
    Friend WithEvents BttnShowItems As System.Windows.Forms.Button
    Friend WithEvents DCEndDate As DateControl
    Friend WithEvents DCStartDate As DateControl
    Friend WithEvents ChBxshowUnReconciled As System.Windows.Forms.CheckBox
    Friend WithEvents ChBxshowReversalTransacs As System.Windows.Forms.CheckBox
    Friend WithEvents btnUpload As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents AttachmentsControl1 As AttachmentsControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBankReconciliation))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.BttnEnterCashPayments = New System.Windows.Forms.Button
        Me.BttnEnterCashReceipt = New System.Windows.Forms.Button
        Me.btnUpload = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.trvItems = New System.Windows.Forms.TreeView
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.AttachmentsControl1 = New AttachmentsControl
        Me.BttnShowItems = New System.Windows.Forms.Button
        Me.LblCR = New System.Windows.Forms.Label
        Me.LblDr = New System.Windows.Forms.Label
        Me.lblReconciled = New System.Windows.Forms.Label
        Me.LblDesc = New System.Windows.Forms.Label
        Me.PnlLineItems = New System.Windows.Forms.Panel
        Me.ChBxshowReversalTransacs = New System.Windows.Forms.CheckBox
        Me.ChBxshowUnReconciled = New System.Windows.Forms.CheckBox
        Me.DCEndDate = New DateControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.DCStartDate = New DateControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblAttachments = New System.Windows.Forms.Label
        Me.CurBxDifference = New CurrencyBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CurBxManageInvestBnkStmtBalance = New CurrencyBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DCBankStmtDate = New DateControl
        Me.LblBankStmtDate = New System.Windows.Forms.Label
        Me.CurBxBnkStmtBalance = New CurrencyBox
        Me.LblBnkStmtBalance = New System.Windows.Forms.Label
        Me.CbxBankAccounts = New System.Windows.Forms.ComboBox
        Me.LblBankAcct = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bank Reconciliation"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Controls.Add(Me.BttnEnterCashPayments)
        Me.GroupBox2.Controls.Add(Me.BttnEnterCashReceipt)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(832, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(920, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'BttnEnterCashPayments
        '
        Me.BttnEnterCashPayments.Image = Global.My.Resources.Resources.Document_1_Add
        Me.BttnEnterCashPayments.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnEnterCashPayments.Location = New System.Drawing.Point(8, 24)
        Me.BttnEnterCashPayments.Name = "BttnEnterCashPayments"
        Me.BttnEnterCashPayments.Size = New System.Drawing.Size(133, 25)
        Me.BttnEnterCashPayments.TabIndex = 12
        Me.BttnEnterCashPayments.Text = "       Enter cash payment"
        Me.BttnEnterCashPayments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BttnEnterCashReceipt
        '
        Me.BttnEnterCashReceipt.Image = Global.My.Resources.Resources.Document_1_Add
        Me.BttnEnterCashReceipt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnEnterCashReceipt.Location = New System.Drawing.Point(147, 24)
        Me.BttnEnterCashReceipt.Name = "BttnEnterCashReceipt"
        Me.BttnEnterCashReceipt.Size = New System.Drawing.Size(133, 25)
        Me.BttnEnterCashReceipt.TabIndex = 13
        Me.BttnEnterCashReceipt.Text = "       Enter cash receipt"
        Me.BttnEnterCashReceipt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnUpload
        '
        Me.btnUpload.Image = Global.My.Resources.Resources.Folder_1
        Me.btnUpload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpload.Location = New System.Drawing.Point(254, 160)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(101, 25)
        Me.btnUpload.TabIndex = 7
        Me.btnUpload.Text = "       Load CSV"
        Me.btnUpload.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Location = New System.Drawing.Point(816, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 536)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(112, 464)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "       Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddNew
        '
        Me.btnAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(24, 464)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(82, 25)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(112, 432)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(24, 432)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(82, 25)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "       Reconcile"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trvItems
        '
        Me.trvItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(184, 408)
        Me.trvItems.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.AttachmentsControl1)
        Me.grpMain.Controls.Add(Me.btnUpload)
        Me.grpMain.Controls.Add(Me.BttnShowItems)
        Me.grpMain.Controls.Add(Me.LblCR)
        Me.grpMain.Controls.Add(Me.LblDr)
        Me.grpMain.Controls.Add(Me.lblReconciled)
        Me.grpMain.Controls.Add(Me.LblDesc)
        Me.grpMain.Controls.Add(Me.PnlLineItems)
        Me.grpMain.Controls.Add(Me.ChBxshowReversalTransacs)
        Me.grpMain.Controls.Add(Me.ChBxshowUnReconciled)
        Me.grpMain.Controls.Add(Me.DCEndDate)
        Me.grpMain.Controls.Add(Me.Label5)
        Me.grpMain.Controls.Add(Me.DCStartDate)
        Me.grpMain.Controls.Add(Me.Label4)
        Me.grpMain.Controls.Add(Me.LblAttachments)
        Me.grpMain.Controls.Add(Me.CurBxDifference)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.grpMain.Controls.Add(Me.CurBxManageInvestBnkStmtBalance)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Controls.Add(Me.DCBankStmtDate)
        Me.grpMain.Controls.Add(Me.LblBankStmtDate)
        Me.grpMain.Controls.Add(Me.CurBxBnkStmtBalance)
        Me.grpMain.Controls.Add(Me.LblBnkStmtBalance)
        Me.grpMain.Controls.Add(Me.CbxBankAccounts)
        Me.grpMain.Controls.Add(Me.LblBankAcct)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(800, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'AttachmentsControl1
        '
        Me.AttachmentsControl1.Location = New System.Drawing.Point(552, 88)
        Me.AttachmentsControl1.Name = "AttachmentsControl1"
        Me.AttachmentsControl1.Size = New System.Drawing.Size(240, 80)
        Me.AttachmentsControl1.TabIndex = 11
        '
        'BttnShowItems
        '
        Me.BttnShowItems.Image = Global.My.Resources.Resources.Process
        Me.BttnShowItems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnShowItems.Location = New System.Drawing.Point(147, 160)
        Me.BttnShowItems.Name = "BttnShowItems"
        Me.BttnShowItems.Size = New System.Drawing.Size(101, 25)
        Me.BttnShowItems.TabIndex = 6
        Me.BttnShowItems.Text = "       Show items"
        Me.BttnShowItems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCR
        '
        Me.LblCR.Location = New System.Drawing.Point(615, 192)
        Me.LblCR.Name = "LblCR"
        Me.LblCR.Size = New System.Drawing.Size(63, 16)
        Me.LblCR.TabIndex = 33
        Me.LblCR.Text = "Cash Out"
        '
        'LblDr
        '
        Me.LblDr.Location = New System.Drawing.Point(500, 192)
        Me.LblDr.Name = "LblDr"
        Me.LblDr.Size = New System.Drawing.Size(53, 16)
        Me.LblDr.TabIndex = 32
        Me.LblDr.Text = "Cash In"
        '
        'lblReconciled
        '
        Me.lblReconciled.Location = New System.Drawing.Point(712, 192)
        Me.lblReconciled.Name = "lblReconciled"
        Me.lblReconciled.Size = New System.Drawing.Size(64, 16)
        Me.lblReconciled.TabIndex = 31
        Me.lblReconciled.Text = "Reconciled"
        '
        'LblDesc
        '
        Me.LblDesc.Location = New System.Drawing.Point(16, 192)
        Me.LblDesc.Name = "LblDesc"
        Me.LblDesc.Size = New System.Drawing.Size(112, 16)
        Me.LblDesc.TabIndex = 30
        Me.LblDesc.Text = "Description"
        '
        'PnlLineItems
        '
        Me.PnlLineItems.AutoScroll = True
        Me.PnlLineItems.Location = New System.Drawing.Point(8, 208)
        Me.PnlLineItems.Name = "PnlLineItems"
        Me.PnlLineItems.Size = New System.Drawing.Size(784, 320)
        Me.PnlLineItems.TabIndex = 12
        '
        'ChBxshowReversalTransacs
        '
        Me.ChBxshowReversalTransacs.Location = New System.Drawing.Point(147, 136)
        Me.ChBxshowReversalTransacs.Name = "ChBxshowReversalTransacs"
        Me.ChBxshowReversalTransacs.Size = New System.Drawing.Size(160, 24)
        Me.ChBxshowReversalTransacs.TabIndex = 5
        Me.ChBxshowReversalTransacs.Text = "Show reversal transactions"
        '
        'ChBxshowUnReconciled
        '
        Me.ChBxshowUnReconciled.Location = New System.Drawing.Point(147, 112)
        Me.ChBxshowUnReconciled.Name = "ChBxshowUnReconciled"
        Me.ChBxshowUnReconciled.Size = New System.Drawing.Size(144, 24)
        Me.ChBxshowUnReconciled.TabIndex = 4
        Me.ChBxshowUnReconciled.Text = "Show only unreconciled"
        '
        'DCEndDate
        '
        Me.DCEndDate.DateValue = New Date(CType(0, Long))
        Me.DCEndDate.Location = New System.Drawing.Point(147, 88)
        Me.DCEndDate.Name = "DCEndDate"
        Me.DCEndDate.ReadOnly = False
        Me.DCEndDate.SeparatorCharacter = "/"
        Me.DCEndDate.Size = New System.Drawing.Size(128, 24)
        Me.DCEndDate.TabIndex = 3
        Me.DCEndDate.ToolTipText = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 23)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "End date:  *"
        '
        'DCStartDate
        '
        Me.DCStartDate.DateValue = New Date(CType(0, Long))
        Me.DCStartDate.Location = New System.Drawing.Point(147, 64)
        Me.DCStartDate.Name = "DCStartDate"
        Me.DCStartDate.ReadOnly = False
        Me.DCStartDate.SeparatorCharacter = "/"
        Me.DCStartDate.Size = New System.Drawing.Size(128, 24)
        Me.DCStartDate.TabIndex = 2
        Me.DCStartDate.ToolTipText = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 23)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Start date:  *"
        '
        'LblAttachments
        '
        Me.LblAttachments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAttachments.Location = New System.Drawing.Point(360, 88)
        Me.LblAttachments.Name = "LblAttachments"
        Me.LblAttachments.Size = New System.Drawing.Size(120, 23)
        Me.LblAttachments.TabIndex = 14
        Me.LblAttachments.Text = "Attachments:"
        '
        'CurBxDifference
        '
        Me.CurBxDifference.DecimalPlaces = 2
        Me.CurBxDifference.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CurBxDifference.EnforceDecimalPlaces = False
        Me.CurBxDifference.Location = New System.Drawing.Point(552, 64)
        Me.CurBxDifference.Name = "CurBxDifference"
        Me.CurBxDifference.ReadOnly = True
        Me.CurBxDifference.Size = New System.Drawing.Size(240, 21)
        Me.CurBxDifference.TabIndex = 10
        Me.CurBxDifference.Text = "$ 0.00"
        Me.CurBxDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(360, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Difference:"
        '
        'CurBxManageInvestBnkStmtBalance
        '
        Me.CurBxManageInvestBnkStmtBalance.DecimalPlaces = 2
        Me.CurBxManageInvestBnkStmtBalance.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CurBxManageInvestBnkStmtBalance.EnforceDecimalPlaces = False
        Me.CurBxManageInvestBnkStmtBalance.Location = New System.Drawing.Point(552, 40)
        Me.CurBxManageInvestBnkStmtBalance.Name = "CurBxManageInvestBnkStmtBalance"
        Me.CurBxManageInvestBnkStmtBalance.ReadOnly = True
        Me.CurBxManageInvestBnkStmtBalance.Size = New System.Drawing.Size(240, 21)
        Me.CurBxManageInvestBnkStmtBalance.TabIndex = 9
        Me.CurBxManageInvestBnkStmtBalance.Text = "$ 0.00"
        Me.CurBxManageInvestBnkStmtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(360, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Manage Invest Bank account balance: "
        '
        'DCBankStmtDate
        '
        Me.DCBankStmtDate.DateValue = New Date(CType(0, Long))
        Me.DCBankStmtDate.Location = New System.Drawing.Point(147, 40)
        Me.DCBankStmtDate.Name = "DCBankStmtDate"
        Me.DCBankStmtDate.ReadOnly = False
        Me.DCBankStmtDate.SeparatorCharacter = "/"
        Me.DCBankStmtDate.Size = New System.Drawing.Size(128, 24)
        Me.DCBankStmtDate.TabIndex = 1
        Me.DCBankStmtDate.ToolTipText = ""
        '
        'LblBankStmtDate
        '
        Me.LblBankStmtDate.Location = New System.Drawing.Point(8, 40)
        Me.LblBankStmtDate.Name = "LblBankStmtDate"
        Me.LblBankStmtDate.Size = New System.Drawing.Size(133, 23)
        Me.LblBankStmtDate.TabIndex = 4
        Me.LblBankStmtDate.Text = "Bank statement date:  *"
        '
        'CurBxBnkStmtBalance
        '
        Me.CurBxBnkStmtBalance.DecimalPlaces = 2
        Me.CurBxBnkStmtBalance.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CurBxBnkStmtBalance.EnforceDecimalPlaces = False
        Me.CurBxBnkStmtBalance.Location = New System.Drawing.Point(552, 16)
        Me.CurBxBnkStmtBalance.Name = "CurBxBnkStmtBalance"
        Me.CurBxBnkStmtBalance.Size = New System.Drawing.Size(240, 21)
        Me.CurBxBnkStmtBalance.TabIndex = 8
        Me.CurBxBnkStmtBalance.Text = "$ 0.00"
        Me.CurBxBnkStmtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblBnkStmtBalance
        '
        Me.LblBnkStmtBalance.Location = New System.Drawing.Point(360, 16)
        Me.LblBnkStmtBalance.Name = "LblBnkStmtBalance"
        Me.LblBnkStmtBalance.Size = New System.Drawing.Size(128, 23)
        Me.LblBnkStmtBalance.TabIndex = 2
        Me.LblBnkStmtBalance.Text = "Bank statement balance:"
        '
        'CbxBankAccounts
        '
        Me.CbxBankAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxBankAccounts.Items.AddRange(New Object() {"--Select--"})
        Me.CbxBankAccounts.Location = New System.Drawing.Point(147, 16)
        Me.CbxBankAccounts.Name = "CbxBankAccounts"
        Me.CbxBankAccounts.Size = New System.Drawing.Size(203, 21)
        Me.CbxBankAccounts.TabIndex = 0
        '
        'LblBankAcct
        '
        Me.LblBankAcct.Location = New System.Drawing.Point(8, 16)
        Me.LblBankAcct.Name = "LblBankAcct"
        Me.LblBankAcct.Size = New System.Drawing.Size(80, 23)
        Me.LblBankAcct.TabIndex = 0
        Me.LblBankAcct.Text = "Bank account:"
        '
        'FrmBankReconciliation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmBankReconciliation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bank Reconciliation"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
