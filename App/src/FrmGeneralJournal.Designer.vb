<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGeneralJournal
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents chkSaveTemplate As System.Windows.Forms.CheckBox
    Friend WithEvents lnkFXConversion As System.Windows.Forms.LinkLabel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbSort As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    ' User Controls
    Friend WithEvents dctDate As DateControl
    Friend WithEvents txtTotalAmount As CurrencyBox
    Friend WithEvents txtTaxAmount As CurrencyBox
    Friend WithEvents txtTotalAllocated As CurrencyBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnReverse As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbxTotalIncTax As CurrencyBox
    Friend WithEvents pnlLines As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cbxTotalAmount As CurrencyBox
    Friend WithEvents cbxTaxAmount As CurrencyBox
    Friend WithEvents cbxAllocated As CurrencyBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbJournalType As System.Windows.Forms.ComboBox
    Friend WithEvents txtJournalID As System.Windows.Forms.TextBox
    Friend WithEvents lnkAddLine As System.Windows.Forms.LinkLabel
    Friend WithEvents trvJournals As System.Windows.Forms.TreeView
    Friend WithEvents chkIncludeReversalsAndAutoGen As System.Windows.Forms.CheckBox
    Friend WithEvents ctrAttachments As AttachmentsControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGeneralJournal))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkIncludeReversalsAndAutoGen = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbSort = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lnkFXConversion = New System.Windows.Forms.LinkLabel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.lnkAddLine = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxTotalAmount = New CurrencyBox()
        Me.cbxTaxAmount = New CurrencyBox()
        Me.cbxAllocated = New CurrencyBox()
        Me.cbxTotalIncTax = New CurrencyBox()
        Me.dctDate = New DateControl()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbJournalType = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ctrAttachments = New AttachmentsControl()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtReferenceNumber = New System.Windows.Forms.TextBox()
        Me.txtJournalID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlLines = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkSaveTemplate = New System.Windows.Forms.CheckBox()
        Me.btnReverse = New System.Windows.Forms.Button()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.trvJournals = New System.Windows.Forms.TreeView()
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
        Me.GroupBox1.Controls.Add(Me.Label19)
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
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(36, 46)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(700, 15)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Please use this screen to record adjustments to your accounts. Do not use this scr" & _
            "een to record purchases or sales of assets."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIncludeReversalsAndAutoGen
        '
        Me.chkIncludeReversalsAndAutoGen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIncludeReversalsAndAutoGen.Location = New System.Drawing.Point(752, 40)
        Me.chkIncludeReversalsAndAutoGen.Name = "chkIncludeReversalsAndAutoGen"
        Me.chkIncludeReversalsAndAutoGen.Size = New System.Drawing.Size(216, 24)
        Me.chkIncludeReversalsAndAutoGen.TabIndex = 1
        Me.chkIncludeReversalsAndAutoGen.Text = "Show Reversed and System Generated"
        Me.ToolTip1.SetToolTip(Me.chkIncludeReversalsAndAutoGen, "Tick this box to include reversed transactions and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "automatically generated trans" & _
                "actions in the list below")
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(23, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(576, 23)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "General Journals"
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
        Me.ToolTip1.SetToolTip(Me.cmbSort, "Select an option from this box to sort the listing of transactions below")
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
        Me.GroupBox2.Controls.Add(Me.lnkFXConversion)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'lnkFXConversion
        '
        Me.lnkFXConversion.Location = New System.Drawing.Point(16, 30)
        Me.lnkFXConversion.Name = "lnkFXConversion"
        Me.lnkFXConversion.Size = New System.Drawing.Size(160, 23)
        Me.lnkFXConversion.TabIndex = 7
        Me.lnkFXConversion.TabStop = True
        Me.lnkFXConversion.Text = "Foreign Exchange Calculator"
        Me.ToolTip1.SetToolTip(Me.lnkFXConversion, "Click here to launch the foreign exchange calculator")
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
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save all changes")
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
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit and close this window")
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.lnkAddLine)
        Me.grpMain.Controls.Add(Me.Label18)
        Me.grpMain.Controls.Add(Me.Label17)
        Me.grpMain.Controls.Add(Me.Label16)
        Me.grpMain.Controls.Add(Me.Label15)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Controls.Add(Me.cbxTotalAmount)
        Me.grpMain.Controls.Add(Me.cbxTaxAmount)
        Me.grpMain.Controls.Add(Me.cbxAllocated)
        Me.grpMain.Controls.Add(Me.cbxTotalIncTax)
        Me.grpMain.Controls.Add(Me.dctDate)
        Me.grpMain.Controls.Add(Me.Label13)
        Me.grpMain.Controls.Add(Me.Label12)
        Me.grpMain.Controls.Add(Me.Label11)
        Me.grpMain.Controls.Add(Me.cmbJournalType)
        Me.grpMain.Controls.Add(Me.Label9)
        Me.grpMain.Controls.Add(Me.ctrAttachments)
        Me.grpMain.Controls.Add(Me.Label8)
        Me.grpMain.Controls.Add(Me.txtMemo)
        Me.grpMain.Controls.Add(Me.Label7)
        Me.grpMain.Controls.Add(Me.txtReferenceNumber)
        Me.grpMain.Controls.Add(Me.txtJournalID)
        Me.grpMain.Controls.Add(Me.Label6)
        Me.grpMain.Controls.Add(Me.Label5)
        Me.grpMain.Controls.Add(Me.Label4)
        Me.grpMain.Controls.Add(Me.Label1)
        Me.grpMain.Controls.Add(Me.pnlLines)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(736, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'lnkAddLine
        '
        Me.lnkAddLine.Location = New System.Drawing.Point(464, 120)
        Me.lnkAddLine.Name = "lnkAddLine"
        Me.lnkAddLine.Size = New System.Drawing.Size(88, 23)
        Me.lnkAddLine.TabIndex = 6
        Me.lnkAddLine.TabStop = True
        Me.lnkAddLine.Text = "Add New Line"
        Me.ToolTip1.SetToolTip(Me.lnkAddLine, "Click here to add a new line to the General Journal")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(632, 152)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 23)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Tax"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(536, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 23)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Credit Amount"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(440, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 23)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Debit Amount"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(240, 152)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 23)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Account"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(128, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 23)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Asset"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 23)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Investor"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxTotalAmount
        '
        Me.cbxTotalAmount.DecimalPlaces = 2
        Me.cbxTotalAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalAmount.EnforceDecimalPlaces = False
        Me.cbxTotalAmount.Location = New System.Drawing.Point(536, 496)
        Me.cbxTotalAmount.Name = "cbxTotalAmount"
        Me.cbxTotalAmount.ReadOnly = True
        Me.cbxTotalAmount.Size = New System.Drawing.Size(96, 21)
        Me.cbxTotalAmount.TabIndex = 11
        Me.cbxTotalAmount.Text = "$ 0.00"
        Me.cbxTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalAmount, "This field shows the total amount of the transaction")
        '
        'cbxTaxAmount
        '
        Me.cbxTaxAmount.DecimalPlaces = 2
        Me.cbxTaxAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxAmount.EnforceDecimalPlaces = False
        Me.cbxTaxAmount.Location = New System.Drawing.Point(536, 472)
        Me.cbxTaxAmount.Name = "cbxTaxAmount"
        Me.cbxTaxAmount.ReadOnly = True
        Me.cbxTaxAmount.Size = New System.Drawing.Size(96, 21)
        Me.cbxTaxAmount.TabIndex = 10
        Me.cbxTaxAmount.Text = "$ 0.00"
        Me.cbxTaxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTaxAmount, "This field shows the total amount of consumption or sales tax in this transaction")
        '
        'cbxAllocated
        '
        Me.cbxAllocated.DecimalPlaces = 2
        Me.cbxAllocated.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAllocated.EnforceDecimalPlaces = False
        Me.cbxAllocated.Location = New System.Drawing.Point(536, 448)
        Me.cbxAllocated.Name = "cbxAllocated"
        Me.cbxAllocated.ReadOnly = True
        Me.cbxAllocated.Size = New System.Drawing.Size(96, 21)
        Me.cbxAllocated.TabIndex = 9
        Me.cbxAllocated.Text = "$ 0.00"
        Me.cbxAllocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxAllocated, "This field shows the total amount allocated on the lines above." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note that only lines with an " & _
                "account and an amount are included in the transaction.")
        '
        'cbxTotalIncTax
        '
        Me.cbxTotalIncTax.DecimalPlaces = 2
        Me.cbxTotalIncTax.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTotalIncTax.EnforceDecimalPlaces = False
        Me.cbxTotalIncTax.Location = New System.Drawing.Point(128, 64)
        Me.cbxTotalIncTax.Name = "cbxTotalIncTax"
        Me.cbxTotalIncTax.Size = New System.Drawing.Size(168, 21)
        Me.cbxTotalIncTax.TabIndex = 2
        Me.cbxTotalIncTax.Text = "$ 0.00"
        Me.cbxTotalIncTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxTotalIncTax, "Please enter the full amount of the general journal")
        '
        'dctDate
        '
        Me.dctDate.DateValue = New Date(CType(0, Long))
        Me.dctDate.Location = New System.Drawing.Point(128, 88)
        Me.dctDate.Name = "dctDate"
        Me.dctDate.ReadOnly = False
        Me.dctDate.SeparatorCharacter = "/"
        Me.dctDate.Size = New System.Drawing.Size(128, 24)
        Me.dctDate.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dctDate, "Please enter the date of the general journal")
        Me.dctDate.ToolTipText = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(408, 496)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 23)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Total Amount:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(408, 472)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 23)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Tax Amount:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(408, 448)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 23)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Total Allocated:"
        '
        'cmbJournalType
        '
        Me.cmbJournalType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJournalType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJournalType.ItemHeight = 13
        Me.cmbJournalType.Location = New System.Drawing.Point(128, 112)
        Me.cmbJournalType.Name = "cmbJournalType"
        Me.cmbJournalType.Size = New System.Drawing.Size(168, 21)
        Me.cmbJournalType.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmbJournalType, "Please select the general journal type." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note that purchases and sales of assets sh" & _
                "ould not be recorded through this screen.")
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 23)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Journal Type:"
        '
        'ctrAttachments
        '
        Me.ctrAttachments.Location = New System.Drawing.Point(128, 448)
        Me.ctrAttachments.Name = "ctrAttachments"
        Me.ctrAttachments.Size = New System.Drawing.Size(256, 80)
        Me.ctrAttachments.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.ctrAttachments, "Please use this area to manage the attachments for this general journal")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 448)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 23)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Attachments:"
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(464, 40)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(240, 64)
        Me.txtMemo.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtMemo, "Please enter a short description for this general journal")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(448, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Memo:"
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.Location = New System.Drawing.Point(128, 40)
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.Size = New System.Drawing.Size(168, 21)
        Me.txtReferenceNumber.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtReferenceNumber, "Please enter a reference number into this field")
        '
        'txtJournalID
        '
        Me.txtJournalID.Location = New System.Drawing.Point(128, 16)
        Me.txtJournalID.Name = "txtJournalID"
        Me.txtJournalID.ReadOnly = True
        Me.txtJournalID.Size = New System.Drawing.Size(168, 21)
        Me.txtJournalID.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtJournalID, "This field shows a system generated transaction ID")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 88)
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
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Reference Number:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Journal ID:"
        '
        'pnlLines
        '
        Me.pnlLines.AutoScroll = True
        Me.pnlLines.Location = New System.Drawing.Point(8, 176)
        Me.pnlLines.Name = "pnlLines"
        Me.pnlLines.Size = New System.Drawing.Size(720, 264)
        Me.pnlLines.TabIndex = 7
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkSaveTemplate)
        Me.GroupBox5.Controls.Add(Me.btnReverse)
        Me.GroupBox5.Controls.Add(Me.btnAddNew)
        Me.GroupBox5.Controls.Add(Me.btnCancel)
        Me.GroupBox5.Controls.Add(Me.btnProcess)
        Me.GroupBox5.Controls.Add(Me.trvJournals)
        Me.GroupBox5.Location = New System.Drawing.Point(752, 65)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(264, 536)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'chkSaveTemplate
        '
        Me.chkSaveTemplate.AutoSize = True
        Me.chkSaveTemplate.Location = New System.Drawing.Point(72, 477)
        Me.chkSaveTemplate.Name = "chkSaveTemplate"
        Me.chkSaveTemplate.Size = New System.Drawing.Size(112, 17)
        Me.chkSaveTemplate.TabIndex = 3
        Me.chkSaveTemplate.Text = "Save As Template"
        Me.ToolTip1.SetToolTip(Me.chkSaveTemplate, "Tick this box if you would like to save this transaction as a template")
        Me.chkSaveTemplate.UseVisualStyleBackColor = True
        '
        'btnReverse
        '
        Me.btnReverse.Image = Global.My.Resources.Resources.Undo_Red
        Me.btnReverse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReverse.Location = New System.Drawing.Point(168, 503)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(80, 25)
        Me.btnReverse.TabIndex = 5
        Me.btnReverse.Text = "       Reverse"
        Me.btnReverse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnReverse, "Click here to reverse the selected general journal")
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(72, 503)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 4
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnAddNew, "Click here to add a new general journal")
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
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Click here to cancel processing of this general journal and clear all fields")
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
        Me.ToolTip1.SetToolTip(Me.btnProcess, "Click here to process this general journal")
        '
        'trvJournals
        '
        Me.trvJournals.Location = New System.Drawing.Point(8, 16)
        Me.trvJournals.Name = "trvJournals"
        Me.trvJournals.Size = New System.Drawing.Size(248, 424)
        Me.trvJournals.TabIndex = 0
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmGeneralJournal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1026, 668)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmGeneralJournal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "General Journals"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
