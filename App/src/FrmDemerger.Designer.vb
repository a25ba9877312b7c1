<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDemerger
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDemerger))
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnProcess = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSve = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.grpMain1 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.PnlMain1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbAssetClass = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbAsset = New System.Windows.Forms.ComboBox
        Me.atcAttachments = New AttachmentsControl
        Me.grpMain2 = New System.Windows.Forms.GroupBox
        Me.cmbNewAssetClass = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtVDEP = New DecimalTextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbExchange = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.dteDemerger = New DateControl
        Me.txtUnitsReceived = New DecimalTextBox
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtShortName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblNumUnits = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnlDetails = New System.Windows.Forms.Panel
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.trvItems = New System.Windows.Forms.TreeView
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain1.SuspendLayout()
        Me.PnlMain1.SuspendLayout()
        Me.grpMain2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Demerger (Spin-off)"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1006, 70)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'btnProcess
        '
        Me.btnProcess.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcess.Location = New System.Drawing.Point(6, 474)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(80, 25)
        Me.btnProcess.TabIndex = 3
        Me.btnProcess.Text = "       Process"
        Me.btnProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(927, 25)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSve)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 574)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1007, 64)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'btnSve
        '
        Me.btnSve.Image = Global.My.Resources.Resources.Floppy
        Me.btnSve.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSve.Location = New System.Drawing.Point(842, 25)
        Me.btnSve.Name = "btnSve"
        Me.btnSve.Size = New System.Drawing.Size(80, 25)
        Me.btnSve.TabIndex = 0
        Me.btnSve.Text = "Save"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grpMain1)
        Me.GroupBox3.Controls.Add(Me.grpMain2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(829, 203)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'grpMain1
        '
        Me.grpMain1.Controls.Add(Me.Label12)
        Me.grpMain1.Controls.Add(Me.PnlMain1)
        Me.grpMain1.Controls.Add(Me.atcAttachments)
        Me.grpMain1.Location = New System.Drawing.Point(6, 15)
        Me.grpMain1.Name = "grpMain1"
        Me.grpMain1.Size = New System.Drawing.Size(282, 178)
        Me.grpMain1.TabIndex = 0
        Me.grpMain1.TabStop = False
        Me.grpMain1.Text = "Information relating to company undergoing demerger:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Attachments:"
        '
        'PnlMain1
        '
        Me.PnlMain1.Controls.Add(Me.Label4)
        Me.PnlMain1.Controls.Add(Me.cmbAssetClass)
        Me.PnlMain1.Controls.Add(Me.Label3)
        Me.PnlMain1.Controls.Add(Me.cmbAsset)
        Me.PnlMain1.Location = New System.Drawing.Point(4, 17)
        Me.PnlMain1.Name = "PnlMain1"
        Me.PnlMain1.Size = New System.Drawing.Size(269, 57)
        Me.PnlMain1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Asset:  *"
        '
        'cmbAssetClass
        '
        Me.cmbAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetClass.FormattingEnabled = True
        Me.cmbAssetClass.Location = New System.Drawing.Point(145, 6)
        Me.cmbAssetClass.Name = "cmbAssetClass"
        Me.cmbAssetClass.Size = New System.Drawing.Size(121, 21)
        Me.cmbAssetClass.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Asset Class:  *"
        '
        'cmbAsset
        '
        Me.cmbAsset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsset.FormattingEnabled = True
        Me.cmbAsset.Location = New System.Drawing.Point(145, 30)
        Me.cmbAsset.Name = "cmbAsset"
        Me.cmbAsset.Size = New System.Drawing.Size(121, 21)
        Me.cmbAsset.TabIndex = 1
        '
        'atcAttachments
        '
        Me.atcAttachments.Location = New System.Drawing.Point(11, 95)
        Me.atcAttachments.Name = "atcAttachments"
        Me.atcAttachments.Size = New System.Drawing.Size(259, 71)
        Me.atcAttachments.TabIndex = 25
        '
        'grpMain2
        '
        Me.grpMain2.Controls.Add(Me.cmbNewAssetClass)
        Me.grpMain2.Controls.Add(Me.Label23)
        Me.grpMain2.Controls.Add(Me.txtVDEP)
        Me.grpMain2.Controls.Add(Me.Label24)
        Me.grpMain2.Controls.Add(Me.cmbExchange)
        Me.grpMain2.Controls.Add(Me.Label5)
        Me.grpMain2.Controls.Add(Me.Label6)
        Me.grpMain2.Controls.Add(Me.Label7)
        Me.grpMain2.Controls.Add(Me.dteDemerger)
        Me.grpMain2.Controls.Add(Me.txtUnitsReceived)
        Me.grpMain2.Controls.Add(Me.txtCode)
        Me.grpMain2.Controls.Add(Me.Label8)
        Me.grpMain2.Controls.Add(Me.Label11)
        Me.grpMain2.Controls.Add(Me.Label13)
        Me.grpMain2.Controls.Add(Me.txtShortName)
        Me.grpMain2.Controls.Add(Me.Label9)
        Me.grpMain2.Controls.Add(Me.Label10)
        Me.grpMain2.Controls.Add(Me.txtName)
        Me.grpMain2.Location = New System.Drawing.Point(296, 15)
        Me.grpMain2.Name = "grpMain2"
        Me.grpMain2.Size = New System.Drawing.Size(526, 178)
        Me.grpMain2.TabIndex = 1
        Me.grpMain2.TabStop = False
        Me.grpMain2.Text = "Information relating to company created from demerger:"
        '
        'cmbNewAssetClass
        '
        Me.cmbNewAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNewAssetClass.FormattingEnabled = True
        Me.cmbNewAssetClass.Location = New System.Drawing.Point(113, 23)
        Me.cmbNewAssetClass.Name = "cmbNewAssetClass"
        Me.cmbNewAssetClass.Size = New System.Drawing.Size(120, 21)
        Me.cmbNewAssetClass.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 121)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 13)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Stock Exchange:"
        '
        'txtVDEP
        '
        Me.txtVDEP.DecimalPlaces = 6
        Me.txtVDEP.EnforceDecimalPlaces = False
        Me.txtVDEP.Location = New System.Drawing.Point(381, 70)
        Me.txtVDEP.Name = "txtVDEP"
        Me.txtVDEP.Size = New System.Drawing.Size(120, 21)
        Me.txtVDEP.TabIndex = 6
        Me.txtVDEP.Text = "0.000000"
        Me.txtVDEP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(110, 13)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "Select Asset Class:  *"
        '
        'cmbExchange
        '
        Me.cmbExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExchange.FormattingEnabled = True
        Me.cmbExchange.Location = New System.Drawing.Point(113, 118)
        Me.cmbExchange.Name = "cmbExchange"
        Me.cmbExchange.Size = New System.Drawing.Size(120, 21)
        Me.cmbExchange.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Shortname:  *"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(239, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Demerger Date:  *"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(239, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "(VDEP):  *"
        '
        'dteDemerger
        '
        Me.dteDemerger.DateValue = New Date(CType(0, Long))
        Me.dteDemerger.Location = New System.Drawing.Point(381, 93)
        Me.dteDemerger.Name = "dteDemerger"
        Me.dteDemerger.ReadOnly = False
        Me.dteDemerger.SeparatorCharacter = "/"
        Me.dteDemerger.Size = New System.Drawing.Size(128, 24)
        Me.dteDemerger.TabIndex = 7
        Me.dteDemerger.ToolTipText = ""
        '
        'txtUnitsReceived
        '
        Me.txtUnitsReceived.DecimalPlaces = 6
        Me.txtUnitsReceived.EnforceDecimalPlaces = False
        Me.txtUnitsReceived.Location = New System.Drawing.Point(381, 23)
        Me.txtUnitsReceived.Name = "txtUnitsReceived"
        Me.txtUnitsReceived.Size = New System.Drawing.Size(120, 21)
        Me.txtUnitsReceived.TabIndex = 5
        Me.txtUnitsReceived.Text = "0.000000"
        Me.txtUnitsReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(113, 47)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(120, 21)
        Me.txtCode.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(239, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(282, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Value of demerged entity as a percentage of total entity:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Code:  *"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(508, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "%"
        '
        'txtShortName
        '
        Me.txtShortName.Location = New System.Drawing.Point(113, 93)
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.Size = New System.Drawing.Size(120, 21)
        Me.txtShortName.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Name:  *"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(239, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(143, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Number of units received:  *"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(113, 70)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(120, 21)
        Me.txtName.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.lblNumUnits)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.pnlDetails)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 275)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(829, 296)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(722, 37)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Unit Cost"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(609, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Number of Units"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(544, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Code"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(402, 37)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(109, 31)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Unit Cost After Demerger"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(289, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 31)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Current Unit Cost"
        '
        'lblNumUnits
        '
        Me.lblNumUnits.Location = New System.Drawing.Point(175, 38)
        Me.lblNumUnits.Name = "lblNumUnits"
        Me.lblNumUnits.Size = New System.Drawing.Size(108, 30)
        Me.lblNumUnits.TabIndex = 4
        Me.lblNumUnits.Text = "Number of Units"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(82, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Shortname"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 38)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Code"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(541, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "New Asset"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(17, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Original Asset"
        '
        'pnlDetails
        '
        Me.pnlDetails.AutoScroll = True
        Me.pnlDetails.Location = New System.Drawing.Point(6, 71)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(814, 217)
        Me.pnlDetails.TabIndex = 0
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(89, 445)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "       Reverse"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(89, 474)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(6, 445)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 1
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnProcess)
        Me.GroupBox7.Controls.Add(Me.btnRemove)
        Me.GroupBox7.Controls.Add(Me.btnAddNew)
        Me.GroupBox7.Controls.Add(Me.btnCancel)
        Me.GroupBox7.Controls.Add(Me.trvItems)
        Me.GroupBox7.Location = New System.Drawing.Point(847, 66)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(171, 505)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(153, 416)
        Me.trvItems.TabIndex = 0
        '
        'FrmDemerger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 646)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmDemerger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Demerger (Spin-off)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain1.ResumeLayout(False)
        Me.grpMain1.PerformLayout()
        Me.PnlMain1.ResumeLayout(False)
        Me.PnlMain1.PerformLayout()
        Me.grpMain2.ResumeLayout(False)
        Me.grpMain2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtShortName As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents cmbAsset As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dteDemerger As DateControl
    Friend WithEvents lblNumUnits As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents txtUnitsReceived As DecimalTextBox
    Friend WithEvents txtVDEP As DecimalTextBox
    Friend WithEvents cmbExchange As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbNewAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents grpMain1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpMain2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents btnSve As System.Windows.Forms.Button
    Friend WithEvents atcAttachments As AttachmentsControl
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PnlMain1 As System.Windows.Forms.Panel
End Class
