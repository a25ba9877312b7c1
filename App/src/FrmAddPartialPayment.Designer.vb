Partial Class FrmAddPartialPayment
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

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbBankAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _CbxTranToGenerate As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _CrBxtaxAmtOnCost As CurrencyBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _CmbxTaxOnCost As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _CrBxCostOfAcq As CurrencyBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _CurBxTaxonPurchase As CurrencyBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _CbxtaxOnPurchasePrice As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _CrbxPurPrice As CurrencyBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents AttachmentsControl1 As AttachmentsControl
    Friend WithEvents _TxtBxAssetID As System.Windows.Forms.TextBox
    Friend WithEvents _TxtBxAssetShortName As System.Windows.Forms.TextBox
    Friend WithEvents _DCPayment As DateControl

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddPartialPayment))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.trvItems = New System.Windows.Forms.TreeView
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.AttachmentsControl1 = New AttachmentsControl
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me._cmbBankAccounts = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me._CbxTranToGenerate = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._CrBxtaxAmtOnCost = New CurrencyBox
        Me.Label8 = New System.Windows.Forms.Label
        Me._CmbxTaxOnCost = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me._CrBxCostOfAcq = New CurrencyBox
        Me.Label6 = New System.Windows.Forms.Label
        Me._CurBxTaxonPurchase = New CurrencyBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._CbxtaxOnPurchasePrice = New System.Windows.Forms.ComboBox
        Me.Lbl5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._CrbxPurPrice = New CurrencyBox
        Me.Label12 = New System.Windows.Forms.Label
        Me._DCPayment = New DateControl
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me._TxtBxAssetShortName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me._TxtBxAssetID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(864, 70)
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
        Me.Label1.Text = "Partial Payments"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 336)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(864, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(688, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(776, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Location = New System.Drawing.Point(672, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 272)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(112, 232)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "       Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(24, 232)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(112, 200)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(24, 200)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 25)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "       Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(184, 176)
        Me.trvItems.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.GroupBox6)
        Me.grpMain.Controls.Add(Me.GroupBox5)
        Me.grpMain.Controls.Add(Me.GroupBox4)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(656, 272)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.AttachmentsControl1)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 88)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(320, 176)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Attachments"
        '
        'AttachmentsControl1
        '
        Me.AttachmentsControl1.Location = New System.Drawing.Point(8, 24)
        Me.AttachmentsControl1.Name = "AttachmentsControl1"
        Me.AttachmentsControl1.Size = New System.Drawing.Size(304, 144)
        Me.AttachmentsControl1.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me._cmbBankAccounts)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me._CbxTranToGenerate)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me._CrBxtaxAmtOnCost)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me._CmbxTaxOnCost)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me._CrBxCostOfAcq)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me._CurBxTaxonPurchase)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me._CbxtaxOnPurchasePrice)
        Me.GroupBox5.Controls.Add(Me.Lbl5)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me._CrbxPurPrice)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me._DCPayment)
        Me.GroupBox5.Location = New System.Drawing.Point(336, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(312, 256)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        '
        '_cmbBankAccounts
        '
        Me._cmbBankAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBankAccounts.Items.AddRange(New Object() {"--Select--"})
        Me._cmbBankAccounts.Location = New System.Drawing.Point(152, 208)
        Me._cmbBankAccounts.Name = "_cmbBankAccounts"
        Me._cmbBankAccounts.Size = New System.Drawing.Size(144, 21)
        Me._cmbBankAccounts.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 23)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Bank Account to Use:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_CbxTranToGenerate
        '
        Me._CbxTranToGenerate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbxTranToGenerate.Items.AddRange(New Object() {"--Select--", "None", "Cash Payment", "General Journal"})
        Me._CbxTranToGenerate.Location = New System.Drawing.Point(152, 184)
        Me._CbxTranToGenerate.Name = "_CbxTranToGenerate"
        Me._CbxTranToGenerate.Size = New System.Drawing.Size(144, 21)
        Me._CbxTranToGenerate.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 23)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Transaction to Generate:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_CrBxtaxAmtOnCost
        '
        Me._CrBxtaxAmtOnCost.DecimalPlaces = 2
        Me._CrBxtaxAmtOnCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me._CrBxtaxAmtOnCost.EnforceDecimalPlaces = False
        Me._CrBxtaxAmtOnCost.Location = New System.Drawing.Point(152, 160)
        Me._CrBxtaxAmtOnCost.Name = "_CrBxtaxAmtOnCost"
        Me._CrBxtaxAmtOnCost.Size = New System.Drawing.Size(144, 21)
        Me._CrBxtaxAmtOnCost.TabIndex = 6
        Me._CrBxtaxAmtOnCost.Text = "$ 0.00"
        Me._CrBxtaxAmtOnCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 23)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Tax Amount on Cost:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_CmbxTaxOnCost
        '
        Me._CmbxTaxOnCost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbxTaxOnCost.Items.AddRange(New Object() {"--Select--", "None", "GST-NC"})
        Me._CmbxTaxOnCost.Location = New System.Drawing.Point(152, 136)
        Me._CmbxTaxOnCost.Name = "_CmbxTaxOnCost"
        Me._CmbxTaxOnCost.Size = New System.Drawing.Size(144, 21)
        Me._CmbxTaxOnCost.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 23)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Tax On Cost:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_CrBxCostOfAcq
        '
        Me._CrBxCostOfAcq.DecimalPlaces = 2
        Me._CrBxCostOfAcq.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me._CrBxCostOfAcq.EnforceDecimalPlaces = False
        Me._CrBxCostOfAcq.Location = New System.Drawing.Point(152, 112)
        Me._CrBxCostOfAcq.Name = "_CrBxCostOfAcq"
        Me._CrBxCostOfAcq.Size = New System.Drawing.Size(144, 21)
        Me._CrBxCostOfAcq.TabIndex = 4
        Me._CrBxCostOfAcq.Text = "$ 0.00"
        Me._CrBxCostOfAcq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 23)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Cost of Acquisition(ex Tax):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_CurBxTaxonPurchase
        '
        Me._CurBxTaxonPurchase.DecimalPlaces = 2
        Me._CurBxTaxonPurchase.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me._CurBxTaxonPurchase.EnforceDecimalPlaces = False
        Me._CurBxTaxonPurchase.Location = New System.Drawing.Point(152, 88)
        Me._CurBxTaxonPurchase.Name = "_CurBxTaxonPurchase"
        Me._CurBxTaxonPurchase.Size = New System.Drawing.Size(144, 21)
        Me._CurBxTaxonPurchase.TabIndex = 3
        Me._CurBxTaxonPurchase.Text = "$ 0.00"
        Me._CurBxTaxonPurchase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 23)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Tax Amount on Purchase:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_CbxtaxOnPurchasePrice
        '
        Me._CbxtaxOnPurchasePrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbxtaxOnPurchasePrice.Items.AddRange(New Object() {"--Select--", "None", "GST-NC"})
        Me._CbxtaxOnPurchasePrice.Location = New System.Drawing.Point(152, 64)
        Me._CbxtaxOnPurchasePrice.Name = "_CbxtaxOnPurchasePrice"
        Me._CbxtaxOnPurchasePrice.Size = New System.Drawing.Size(144, 21)
        Me._CbxtaxOnPurchasePrice.TabIndex = 2
        '
        'Lbl5
        '
        Me.Lbl5.Location = New System.Drawing.Point(16, 64)
        Me.Lbl5.Name = "Lbl5"
        Me.Lbl5.Size = New System.Drawing.Size(120, 23)
        Me.Lbl5.TabIndex = 33
        Me.Lbl5.Text = "Tax on Purchase Price:"
        Me.Lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 23)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Purchase Price (ex Tax):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_CrbxPurPrice
        '
        Me._CrbxPurPrice.DecimalPlaces = 2
        Me._CrbxPurPrice.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me._CrbxPurPrice.EnforceDecimalPlaces = False
        Me._CrbxPurPrice.Location = New System.Drawing.Point(152, 40)
        Me._CrbxPurPrice.Name = "_CrbxPurPrice"
        Me._CrbxPurPrice.Size = New System.Drawing.Size(144, 21)
        Me._CrbxPurPrice.TabIndex = 1
        Me._CrbxPurPrice.Text = "$ 0.00"
        Me._CrbxPurPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 23)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Payment Date:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_DCPayment
        '
        Me._DCPayment.DateValue = New Date(CType(0, Long))
        Me._DCPayment.Location = New System.Drawing.Point(152, 16)
        Me._DCPayment.Name = "_DCPayment"
        Me._DCPayment.ReadOnly = False
        Me._DCPayment.SeparatorCharacter = "/"
        Me._DCPayment.Size = New System.Drawing.Size(112, 24)
        Me._DCPayment.TabIndex = 0
        Me._DCPayment.ToolTipText = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me._TxtBxAssetShortName)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me._TxtBxAssetID)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(320, 80)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        '_TxtBxAssetShortName
        '
        Me._TxtBxAssetShortName.Location = New System.Drawing.Point(152, 40)
        Me._TxtBxAssetShortName.Name = "_TxtBxAssetShortName"
        Me._TxtBxAssetShortName.ReadOnly = True
        Me._TxtBxAssetShortName.Size = New System.Drawing.Size(152, 21)
        Me._TxtBxAssetShortName.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Asset Shortname:"
        '
        '_TxtBxAssetID
        '
        Me._TxtBxAssetID.Location = New System.Drawing.Point(152, 16)
        Me._TxtBxAssetID.Name = "_TxtBxAssetID"
        Me._TxtBxAssetID.ReadOnly = True
        Me._TxtBxAssetID.Size = New System.Drawing.Size(152, 21)
        Me._TxtBxAssetID.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Asset ID:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(13, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(144, 13)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Foreign Exchange Calculator"
        '
        'FrmAddPartialPayment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(880, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAddPartialPayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Partial Payments"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
