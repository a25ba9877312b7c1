Partial Class FrmAssetClasses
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
    Friend WithEvents txtAssetClassType As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlUserDefinedValues As System.Windows.Forms.Panel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkUndefined As System.Windows.Forms.CheckBox
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents aclCapitalGainsTaxable As AccountLine
    Friend WithEvents aclCapitalGainsTaxNonTaxable As AccountLine
    Friend WithEvents aclIncreaseInMarketValue As AccountLine
    Friend WithEvents aclCarriedFwdCapitalLosses As AccountLine
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents pnlAssetAllocation As System.Windows.Forms.Panel
    Friend WithEvents lblDefaultExchange As System.Windows.Forms.Label
    Friend WithEvents cmbDefaultExchange As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAddNewUserDef As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAssetClasses))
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
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.pnlAssetAllocation = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lnkAddNewUserDef = New System.Windows.Forms.LinkLabel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.pnlUserDefinedValues = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtAssetClassType = New System.Windows.Forms.TextBox
        Me.cmbDefaultExchange = New System.Windows.Forms.ComboBox
        Me.lblDefaultExchange = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkUndefined = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.aclCarriedFwdCapitalLosses = New AccountLine
        Me.aclIncreaseInMarketValue = New AccountLine
        Me.aclCapitalGainsTaxNonTaxable = New AccountLine
        Me.aclCapitalGainsTaxable = New AccountLine
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Asset Classes"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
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
        Me.btnSave.Location = New System.Drawing.Point(818, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click save to save any changes made")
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
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Location = New System.Drawing.Point(800, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 536)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(128, 472)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "       Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnRemove, "Click here to remove the selected asset class")
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(26, 472)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnAddNew, "Click here to add a new asset class")
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(128, 440)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Click here to cancel the addition of this asset class")
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(26, 440)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 25)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "       Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Click here to add the new asset class")
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(200, 416)
        Me.trvItems.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.GroupBox7)
        Me.grpMain.Controls.Add(Me.GroupBox5)
        Me.grpMain.Controls.Add(Me.GroupBox4)
        Me.grpMain.Controls.Add(Me.GroupBox6)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(784, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.pnlAssetAllocation)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(304, 376)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'pnlAssetAllocation
        '
        Me.pnlAssetAllocation.AutoScroll = True
        Me.pnlAssetAllocation.Location = New System.Drawing.Point(8, 48)
        Me.pnlAssetAllocation.Name = "pnlAssetAllocation"
        Me.pnlAssetAllocation.Size = New System.Drawing.Size(290, 320)
        Me.pnlAssetAllocation.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(184, 23)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Default Asset Allocation Table:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lnkAddNewUserDef)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.pnlUserDefinedValues)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Location = New System.Drawing.Point(320, 152)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(456, 376)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'lnkAddNewUserDef
        '
        Me.lnkAddNewUserDef.Location = New System.Drawing.Point(376, 24)
        Me.lnkAddNewUserDef.Name = "lnkAddNewUserDef"
        Me.lnkAddNewUserDef.Size = New System.Drawing.Size(72, 23)
        Me.lnkAddNewUserDef.TabIndex = 0
        Me.lnkAddNewUserDef.TabStop = True
        Me.lnkAddNewUserDef.Text = "Add New"
        Me.lnkAddNewUserDef.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lnkAddNewUserDef, "Click here to add a new user defined value")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(264, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 16)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Label Text"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(152, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 16)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Display?"
        '
        'pnlUserDefinedValues
        '
        Me.pnlUserDefinedValues.AutoScroll = True
        Me.pnlUserDefinedValues.Location = New System.Drawing.Point(8, 48)
        Me.pnlUserDefinedValues.Name = "pnlUserDefinedValues"
        Me.pnlUserDefinedValues.Size = New System.Drawing.Size(440, 322)
        Me.pnlUserDefinedValues.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 23)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "User Defined Values:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtAssetClassType)
        Me.GroupBox4.Controls.Add(Me.cmbDefaultExchange)
        Me.GroupBox4.Controls.Add(Me.lblDefaultExchange)
        Me.GroupBox4.Controls.Add(Me.txtName)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtNumber)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.chkUndefined)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(304, 144)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'txtAssetClassType
        '
        Me.txtAssetClassType.Location = New System.Drawing.Point(112, 40)
        Me.txtAssetClassType.Name = "txtAssetClassType"
        Me.txtAssetClassType.ReadOnly = True
        Me.txtAssetClassType.Size = New System.Drawing.Size(144, 21)
        Me.txtAssetClassType.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtAssetClassType, "This field shows the type of the asset class")
        '
        'cmbDefaultExchange
        '
        Me.cmbDefaultExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultExchange.DropDownWidth = 240
        Me.cmbDefaultExchange.Location = New System.Drawing.Point(112, 88)
        Me.cmbDefaultExchange.Name = "cmbDefaultExchange"
        Me.cmbDefaultExchange.Size = New System.Drawing.Size(144, 21)
        Me.cmbDefaultExchange.Sorted = True
        Me.cmbDefaultExchange.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbDefaultExchange, "Select a default exchange for assets which belong to this class." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This selec" & _
                "tion will be preloaded on Add / Manage Asset screens" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to save time in data entry.")
        '
        'lblDefaultExchange
        '
        Me.lblDefaultExchange.Location = New System.Drawing.Point(8, 88)
        Me.lblDefaultExchange.Name = "lblDefaultExchange"
        Me.lblDefaultExchange.Size = New System.Drawing.Size(100, 23)
        Me.lblDefaultExchange.TabIndex = 11
        Me.lblDefaultExchange.Text = "Default Exchange:"
        Me.lblDefaultExchange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(112, 64)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(144, 21)
        Me.txtName.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtName, "To de-actiave an Asset Class, change the name to ""Undefined"".  Names of Asset Class" & _
                "es must never be blank")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Type:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(112, 16)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Size = New System.Drawing.Size(144, 21)
        Me.txtNumber.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNumber, "This field shows the asset class number. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "001-500 are physical classes 501-999" & _
                " are financial classes.")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Name:  *"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkUndefined
        '
        Me.chkUndefined.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUndefined.Enabled = False
        Me.chkUndefined.Location = New System.Drawing.Point(8, 112)
        Me.chkUndefined.Name = "chkUndefined"
        Me.chkUndefined.Size = New System.Drawing.Size(120, 24)
        Me.chkUndefined.TabIndex = 4
        Me.chkUndefined.Text = "Undefined?"
        Me.ToolTip1.SetToolTip(Me.chkUndefined, "Tick this box to make the selected asset class undefined")
        Me.chkUndefined.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.aclCarriedFwdCapitalLosses)
        Me.GroupBox6.Controls.Add(Me.aclIncreaseInMarketValue)
        Me.GroupBox6.Controls.Add(Me.aclCapitalGainsTaxNonTaxable)
        Me.GroupBox6.Controls.Add(Me.aclCapitalGainsTaxable)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Location = New System.Drawing.Point(320, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(456, 144)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'aclCarriedFwdCapitalLosses
        '
        Me.aclCarriedFwdCapitalLosses.Account = Nothing
        Me.aclCarriedFwdCapitalLosses.AccountNumber = ""
        Me.aclCarriedFwdCapitalLosses.Filter = AccountPickerFilter.None
        Me.aclCarriedFwdCapitalLosses.Location = New System.Drawing.Point(152, 112)
        Me.aclCarriedFwdCapitalLosses.Name = "aclCarriedFwdCapitalLosses"
        Me.aclCarriedFwdCapitalLosses.Size = New System.Drawing.Size(296, 24)
        Me.aclCarriedFwdCapitalLosses.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.aclCarriedFwdCapitalLosses, "This is the Carried Forward Losses Account tagged to this Asset Class." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "These Accounts are gen" & _
                "erated by Manage Invest, and do not need to be assigned manually.")
        Me.aclCarriedFwdCapitalLosses.ToolTip_Browse = "This is the Carried Forward Losses Account tagged to this Asset Class."
        Me.aclCarriedFwdCapitalLosses.ToolTip_TextBox = "This is the Carried Forward Losses Account tagged to this Asset Class."
        '
        'aclIncreaseInMarketValue
        '
        Me.aclIncreaseInMarketValue.Account = Nothing
        Me.aclIncreaseInMarketValue.AccountNumber = ""
        Me.aclIncreaseInMarketValue.Filter = AccountPickerFilter.None
        Me.aclIncreaseInMarketValue.Location = New System.Drawing.Point(152, 88)
        Me.aclIncreaseInMarketValue.Name = "aclIncreaseInMarketValue"
        Me.aclIncreaseInMarketValue.Size = New System.Drawing.Size(296, 24)
        Me.aclIncreaseInMarketValue.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.aclIncreaseInMarketValue, "This is the Increase in Market Value Account tagged to this Asset Class. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "These Accounts are genera" & _
                "ted by Manage Invest, and do not need to be assigned manually.")
        Me.aclIncreaseInMarketValue.ToolTip_Browse = "This is the Increase in Market Value Account tagged to this Asset Class. "
        Me.aclIncreaseInMarketValue.ToolTip_TextBox = "This is the Increase in Market Value Account tagged to this Asset Class. "
        '
        'aclCapitalGainsTaxNonTaxable
        '
        Me.aclCapitalGainsTaxNonTaxable.Account = Nothing
        Me.aclCapitalGainsTaxNonTaxable.AccountNumber = ""
        Me.aclCapitalGainsTaxNonTaxable.Filter = AccountPickerFilter.None
        Me.aclCapitalGainsTaxNonTaxable.Location = New System.Drawing.Point(152, 64)
        Me.aclCapitalGainsTaxNonTaxable.Name = "aclCapitalGainsTaxNonTaxable"
        Me.aclCapitalGainsTaxNonTaxable.Size = New System.Drawing.Size(296, 24)
        Me.aclCapitalGainsTaxNonTaxable.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.aclCapitalGainsTaxNonTaxable, "This is the Capital Gains Non Taxable Account tagged to this Asset Class. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "These Accounts are gene" & _
                "rated by Manage Invest, and do not need to be assigned manually.")
        Me.aclCapitalGainsTaxNonTaxable.ToolTip_Browse = "This is the Capital Gains Non Taxable Account tagged to this Asset Class. "
        Me.aclCapitalGainsTaxNonTaxable.ToolTip_TextBox = "This is the Capital Gains Non Taxable Account tagged to this Asset Class. "
        '
        'aclCapitalGainsTaxable
        '
        Me.aclCapitalGainsTaxable.Account = Nothing
        Me.aclCapitalGainsTaxable.AccountNumber = ""
        Me.aclCapitalGainsTaxable.Filter = AccountPickerFilter.None
        Me.aclCapitalGainsTaxable.Location = New System.Drawing.Point(152, 40)
        Me.aclCapitalGainsTaxable.Name = "aclCapitalGainsTaxable"
        Me.aclCapitalGainsTaxable.Size = New System.Drawing.Size(296, 24)
        Me.aclCapitalGainsTaxable.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.aclCapitalGainsTaxable, "This is the Capital Gains Taxable Account tagged to this Asset Class. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "These Accounts are genera" & _
                "ted by Manage Invest, and do not need to be assigned manually.")
        Me.aclCapitalGainsTaxable.ToolTip_Browse = "This is the Capital Gains Taxable Account tagged to this Asset Class. "
        Me.aclCapitalGainsTaxable.ToolTip_TextBox = "This is the Capital Gains Taxable Account tagged to this Asset Class. "
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 23)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Carried Forward Losses:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(144, 23)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Increase in Market Value:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 23)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Capital Gains Non Taxable:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 23)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Capital Gains Taxable:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 23)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Accounts:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(320, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Use this screen to edit the list of asset classes used in this entity."
        '
        'FrmAssetClasses
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1026, 668)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAssetClasses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asset Classes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
