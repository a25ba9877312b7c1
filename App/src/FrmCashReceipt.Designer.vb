#Region " Imports Statements "
Imports PELDARIO.ManageInvest
Imports PELDARIO.ManageInvest.Common.Logger
#End Region

Partial Class FrmCashReceipt
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCashReceipt))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkIncludeReversalsAndAutoGen = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbSort = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnkFXCalc = New System.Windows.Forms.LinkLabel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.lnkAddLine = New System.Windows.Forms.LinkLabel
        Me.pnlLines = New System.Windows.Forms.Panel
        Me.txtReferenceNumber = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dctDate = New DateControl
        Me.cbxTotalAmount = New CurrencyBox
        Me.cbxTaxAmount = New CurrencyBox
        Me.cbxAllocated = New CurrencyBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbReceiptType = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ctrAttachments = New AttachmentsControl
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbxTotalIncTax = New CurrencyBox
        Me.bclPaidBy = New BusinessCardLine
        Me.cmbBankAccount = New System.Windows.Forms.ComboBox
        Me.txtReceiptID = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkSaveTemplate = New System.Windows.Forms.CheckBox
        Me.btnReverse = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnProcess = New System.Windows.Forms.Button
        Me.trvCashReceipts = New System.Windows.Forms.TreeView
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.chkIncludeReversalsAndAutoGen)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmbSort)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(36, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(700, 15)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Please use this screen to record receipts flowing into the entity. Sale of assets " & _
            "should be recorded through Manage > Sell Assets."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIncludeReversalsAndAutoGen
        '
        Me.chkIncludeReversalsAndAutoGen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIncludeReversalsAndAutoGen.Location = New System.Drawing.Point(752, 40)
        Me.chkIncludeReversalsAndAutoGen.Name = "chkIncludeReversalsAndAutoGen"
        Me.chkIncludeReversalsAndAutoGen.Size = New System.Drawing.Size(216, 24)
        Me.chkIncludeReversalsAndAutoGen.TabIndex = 1
        Me.chkIncludeReversalsAndAutoGen.Text = "Show Reversed and System Generated"
        Me.ToolTip1.SetToolTip(Me.chkIncludeReversalsAndAutoGen, "Tick this box to include reversed transactions in the list below")
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(23, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(576, 23)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Cash Receipts"
        '
        'cmbSort
        '
        Me.cmbSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSort.DropDownWidth = 130
        Me.cmbSort.Items.AddRange(New Object() {"Date (ascending)", "Date (descending)", "ID", "Total Amount (ascending)", "Total Amount (desceding)"})
        Me.cmbSort.Location = New System.Drawing.Point(856, 16)
        Me.cmbSort.Name = "cmbSort"
        Me.cmbSort.Size = New System.Drawing.Size(112, 21)
        Me.cmbSort.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbSort, "Make a selection from this list to sort the transactions shown below")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(753, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 23)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Group / Sort By:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lnkFXCalc)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'lnkFXCalc
        '
        Me.lnkFXCalc.AutoSize = True
        Me.lnkFXCalc.Location = New System.Drawing.Point(11, 30)
        Me.lnkFXCalc.Name = "lnkFXCalc"
        Me.lnkFXCalc.Size = New System.Drawing.Size(144, 13)
        Me.lnkFXCalc.TabIndex = 2
        Me.lnkFXCalc.TabStop = True
        Me.lnkFXCalc.Text = "Foreign Exchange Calculator"
        Me.ToolTip1.SetToolTip(Me.lnkFXCalc, "Click here to open the foreign exchange calculator")
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(816, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save changes")
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(912, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.lnkAddLine)
        Me.grpMain.Controls.Add(Me.pnlLines)
        Me.grpMain.Controls.Add(Me.txtReferenceNumber)
        Me.grpMain.Controls.Add(Me.Label4)
        Me.grpMain.Controls.Add(Me.dctDate)
        Me.grpMain.Controls.Add(Me.cbxTotalAmount)
        Me.grpMain.Controls.Add(Me.cbxTaxAmount)
        Me.grpMain.Controls.Add(Me.cbxAllocated)
        Me.grpMain.Controls.Add(Me.Label13)
        Me.grpMain.Controls.Add(Me.Label12)
        Me.grpMain.Controls.Add(Me.Label11)
        Me.grpMain.Controls.Add(Me.cmbReceiptType)
        Me.grpMain.Controls.Add(Me.Label9)
        Me.grpMain.Controls.Add(Me.ctrAttachments)
        Me.grpMain.Controls.Add(Me.Label8)
        Me.grpMain.Controls.Add(Me.txtMemo)
        Me.grpMain.Controls.Add(Me.Label7)
        Me.grpMain.Controls.Add(Me.cbxTotalIncTax)
        Me.grpMain.Controls.Add(Me.bclPaidBy)
        Me.grpMain.Controls.Add(Me.cmbBankAccount)
        Me.grpMain.Controls.Add(Me.txtReceiptID)
        Me.grpMain.Controls.Add(Me.Label6)
        Me.grpMain.Controls.Add(Me.Label5)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Controls.Add(Me.Label1)
        Me.grpMain.Controls.Add(Me.Label20)
        Me.grpMain.Controls.Add(Me.Label19)
        Me.grpMain.Controls.Add(Me.Label15)
        Me.grpMain.Controls.Add(Me.Label17)
        Me.grpMain.Controls.Add(Me.Label18)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(736, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'lnkAddLine
        '
        Me.lnkAddLine.Location = New System.Drawing.Point(618, 419)
        Me.lnkAddLine.Name = "lnkAddLine"
        Me.lnkAddLine.Size = New System.Drawing.Size(112, 23)
        Me.lnkAddLine.TabIndex = 9
        Me.lnkAddLine.TabStop = True
        Me.lnkAddLine.Text = "Add New Line"
        Me.ToolTip1.SetToolTip(Me.lnkAddLine, "Click here to add a new line to this Cash Receipt")
        '
        'pnlLines
        '
        Me.pnlLines.AutoScroll = True
        Me.pnlLines.Location = New System.Drawing.Point(8, 181)
        Me.pnlLines.Name = "pnlLines"
        Me.pnlLines.Size = New System.Drawing.Size(720, 235)
        Me.pnlLines.TabIndex = 8
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.Location = New System.Drawing.Point(128, 40)
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.Size = New System.Drawing.Size(168, 21)
        Me.txtReferenceNumber.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtReferenceNumber, "Please enter a reference number into this field")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 23)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Reference Number:"
        '
        'dctDate
        '
        Me.dctDate.DateValue = New Date(CType(0, Long))
        Me.dctDate.Location = New System.Drawing.Point(128, 136)
        Me.dctDate.Name = "dctDate"
        Me.dctDate.ReadOnly = False
        Me.dctDate.SeparatorCharacter = "/"
        Me.dctDate.Size = New System.Drawing.Size(128, 24)
        Me.dctDate.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.dctDate, "Please enter the date of the receipt")
        Me.dctDate.ToolTipText = "Please enter the date of the receipt"
        '
        'cbxTotalAmount
        '
        Me.cbxTotalAmount.DecimalPlaces = 2
        Me.cbxTotalAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalAmount.EnforceDecimalPlaces = False
        Me.cbxTotalAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTotalAmount.Location = New System.Drawing.Point(488, 496)
        Me.cbxTotalAmount.Name = "cbxTotalAmount"
        Me.cbxTotalAmount.ReadOnly = True
        Me.cbxTotalAmount.Size = New System.Drawing.Size(128, 21)
        Me.cbxTotalAmount.TabIndex = 13
        Me.cbxTotalAmount.Text = "$ 0.00"
        Me.cbxTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalAmount, "This field shows the total amount of the receipt")
        '
        'cbxTaxAmount
        '
        Me.cbxTaxAmount.DecimalPlaces = 2
        Me.cbxTaxAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxAmount.EnforceDecimalPlaces = False
        Me.cbxTaxAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTaxAmount.Location = New System.Drawing.Point(488, 472)
        Me.cbxTaxAmount.Name = "cbxTaxAmount"
        Me.cbxTaxAmount.ReadOnly = True
        Me.cbxTaxAmount.Size = New System.Drawing.Size(128, 21)
        Me.cbxTaxAmount.TabIndex = 12
        Me.cbxTaxAmount.Text = "$ 0.00"
        Me.cbxTaxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTaxAmount, "This field shows the total amount of tax collected on the lines above")
        '
        'cbxAllocated
        '
        Me.cbxAllocated.DecimalPlaces = 2
        Me.cbxAllocated.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAllocated.EnforceDecimalPlaces = False
        Me.cbxAllocated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAllocated.Location = New System.Drawing.Point(488, 448)
        Me.cbxAllocated.Name = "cbxAllocated"
        Me.cbxAllocated.ReadOnly = True
        Me.cbxAllocated.Size = New System.Drawing.Size(128, 21)
        Me.cbxAllocated.TabIndex = 11
        Me.cbxAllocated.Text = "$ 0.00"
        Me.cbxAllocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxAllocated, "This field shows the total amount allocated on the lines above." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please note that a line need" & _
                "s to have an account selected and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "an amount entered to be included i" & _
                "n the transaction.")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(392, 496)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 23)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Total Amount:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(392, 472)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 23)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Tax Amount:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(392, 448)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 23)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Total Allocated:"
        '
        'cmbReceiptType
        '
        Me.cmbReceiptType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReceiptType.Location = New System.Drawing.Point(552, 133)
        Me.cmbReceiptType.Name = "cmbReceiptType"
        Me.cmbReceiptType.Size = New System.Drawing.Size(168, 21)
        Me.cmbReceiptType.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmbReceiptType, "Please select the receipt type that best describes this event")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(446, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 23)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Receipt Type:  *"
        '
        'ctrAttachments
        '
        Me.ctrAttachments.Location = New System.Drawing.Point(16, 448)
        Me.ctrAttachments.Name = "ctrAttachments"
        Me.ctrAttachments.Size = New System.Drawing.Size(240, 80)
        Me.ctrAttachments.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.ctrAttachments, "Please use this area to attach any files to this receipt event.")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 424)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 23)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Attachments:"
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(440, 40)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(280, 64)
        Me.txtMemo.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtMemo, "Please enter a short description for this receipt")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(440, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Memo:"
        '
        'cbxTotalIncTax
        '
        Me.cbxTotalIncTax.DecimalPlaces = 2
        Me.cbxTotalIncTax.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalIncTax.EnforceDecimalPlaces = False
        Me.cbxTotalIncTax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTotalIncTax.Location = New System.Drawing.Point(128, 64)
        Me.cbxTotalIncTax.Name = "cbxTotalIncTax"
        Me.cbxTotalIncTax.Size = New System.Drawing.Size(168, 21)
        Me.cbxTotalIncTax.TabIndex = 2
        Me.cbxTotalIncTax.Text = "$ 0.00"
        Me.cbxTotalIncTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalIncTax, "Please enter the total amount of the receipt, including any consumption or sales t" & _
                "axes collected")
        '
        'bclPaidBy
        '
        Me.bclPaidBy.Card = Nothing
        Me.bclPaidBy.Location = New System.Drawing.Point(128, 112)
        Me.bclPaidBy.Name = "bclPaidBy"
        Me.bclPaidBy.Size = New System.Drawing.Size(280, 24)
        Me.bclPaidBy.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.bclPaidBy, "Please select the business or person making this payment")
        '
        'cmbBankAccount
        '
        Me.cmbBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankAccount.Location = New System.Drawing.Point(128, 88)
        Me.cmbBankAccount.Name = "cmbBankAccount"
        Me.cmbBankAccount.Size = New System.Drawing.Size(168, 21)
        Me.cmbBankAccount.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbBankAccount, "Please select the bank account used to receive this amount")
        '
        'txtReceiptID
        '
        Me.txtReceiptID.Location = New System.Drawing.Point(128, 16)
        Me.txtReceiptID.Name = "txtReceiptID"
        Me.txtReceiptID.ReadOnly = True
        Me.txtReceiptID.Size = New System.Drawing.Size(168, 21)
        Me.txtReceiptID.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtReceiptID, "This field shows the system gerenrated receipt ID")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 23)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Date:  *"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Amount (incl Tax):  *"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Paid By:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Deposit to Account:  *"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Receipt ID:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(24, 163)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 23)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Investor"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(152, 163)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 23)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "Asset"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(280, 163)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(240, 23)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "Account"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(536, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 23)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "Amount"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(640, 163)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 23)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Tax"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkSaveTemplate)
        Me.GroupBox5.Controls.Add(Me.btnReverse)
        Me.GroupBox5.Controls.Add(Me.btnAddNew)
        Me.GroupBox5.Controls.Add(Me.btnCancel)
        Me.GroupBox5.Controls.Add(Me.btnProcess)
        Me.GroupBox5.Controls.Add(Me.trvCashReceipts)
        Me.GroupBox5.Location = New System.Drawing.Point(752, 64)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(264, 536)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'chkSaveTemplate
        '
        Me.chkSaveTemplate.AutoSize = True
        Me.chkSaveTemplate.Location = New System.Drawing.Point(72, 478)
        Me.chkSaveTemplate.Name = "chkSaveTemplate"
        Me.chkSaveTemplate.Size = New System.Drawing.Size(112, 17)
        Me.chkSaveTemplate.TabIndex = 3
        Me.chkSaveTemplate.Text = "Save As Template"
        Me.ToolTip1.SetToolTip(Me.chkSaveTemplate, "Tick this box to save this transaction as a template")
        Me.chkSaveTemplate.UseVisualStyleBackColor = True
        '
        'btnReverse
        '
        Me.btnReverse.Image = Global.My.Resources.Resources.Undo_Red
        Me.btnReverse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReverse.Location = New System.Drawing.Point(168, 505)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(80, 25)
        Me.btnReverse.TabIndex = 5
        Me.btnReverse.Text = "       Reverse"
        Me.btnReverse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnReverse, "Click here to reverse the selected cash receipt")
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(72, 505)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 4
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnAddNew, "Click here to add a new cash receipt")
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(168, 448)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Click here to cancel the processing of this transaction")
        '
        'btnProcess
        '
        Me.btnProcess.Image = Global.My.Resources.Resources.Process
        Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcess.Location = New System.Drawing.Point(72, 448)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(80, 25)
        Me.btnProcess.TabIndex = 1
        Me.btnProcess.Text = "       Process"
        Me.btnProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnProcess, "Click here to process the transaction entered")
        '
        'trvCashReceipts
        '
        Me.trvCashReceipts.Location = New System.Drawing.Point(8, 16)
        Me.trvCashReceipts.Name = "trvCashReceipts"
        Me.trvCashReceipts.Size = New System.Drawing.Size(248, 424)
        Me.trvCashReceipts.TabIndex = 0
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmCashReceipt
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCashReceipt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cash Receipts"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents chkSaveTemplate As System.Windows.Forms.CheckBox
    Friend WithEvents lnkFXCalc As System.Windows.Forms.LinkLabel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents dcl As DateControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbReceiptType As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents trvCashReceipts As System.Windows.Forms.TreeView
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnReverse As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DateControl1 As DateControl
    Friend WithEvents DateControl2 As DateControl
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents cmbSort As System.Windows.Forms.ComboBox
    Friend WithEvents dctDate As DateControl
    Friend WithEvents txtReferenceNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxTaxAmount As CurrencyBox
    Friend WithEvents cbxTotalAmount As CurrencyBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pnlLines As System.Windows.Forms.Panel
    Friend WithEvents cbxAllocated As CurrencyBox
    Friend WithEvents cbxTotalIncTax As CurrencyBox
    Friend WithEvents ctrAttachments As AttachmentsControl
    Friend WithEvents txtReceiptID As System.Windows.Forms.TextBox
    Friend WithEvents chkIncludeReversalsAndAutoGen As System.Windows.Forms.CheckBox
    Friend WithEvents lnkAddLine As System.Windows.Forms.LinkLabel
    Friend WithEvents bclPaidBy As BusinessCardLine
End Class
