Partial Class FrmScripForScrip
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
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
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents cboAssetCode As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtxNumberOfUnits As DecimalTextBox
    Friend WithEvents dtxRatio As DecimalTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents radNumberOfUnits As System.Windows.Forms.RadioButton
    Friend WithEvents radRatio As System.Windows.Forms.RadioButton
    Friend WithEvents cboExchange As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNewShortName As System.Windows.Forms.TextBox
    Friend WithEvents txtNewName As System.Windows.Forms.TextBox
    Friend WithEvents txtNewCode As System.Windows.Forms.TextBox
    Friend WithEvents atcAttachments As AttachmentsControl
    Friend WithEvents pnlLines As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dclDateOfEvent As DateControl
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents cboNewAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnlNewAssetDetails As System.Windows.Forms.Panel
    Friend WithEvents pnlAssetDetails As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmScripForScrip))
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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.pnlLines = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.pnlNewAssetDetails = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboNewAssetClass = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtNewShortName = New System.Windows.Forms.TextBox
        Me.cboExchange = New System.Windows.Forms.ComboBox
        Me.txtNewName = New System.Windows.Forms.TextBox
        Me.txtNewCode = New System.Windows.Forms.TextBox
        Me.pnlAssetDetails = New System.Windows.Forms.Panel
        Me.dtxNumberOfUnits = New DecimalTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboAssetClass = New System.Windows.Forms.ComboBox
        Me.cboAssetCode = New System.Windows.Forms.ComboBox
        Me.dclDateOfEvent = New DateControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.radRatio = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtxRatio = New DecimalTextBox
        Me.radNumberOfUnits = New System.Windows.Forms.RadioButton
        Me.atcAttachments = New AttachmentsControl
        Me.Label12 = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlNewAssetDetails.SuspendLayout()
        Me.pnlAssetDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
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
        Me.Label1.Size = New System.Drawing.Size(272, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Scrip for Scrip Rollover"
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
        Me.btnSave.Location = New System.Drawing.Point(776, 24)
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Location = New System.Drawing.Point(760, 61)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 536)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(168, 464)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "       Reverse"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(24, 464)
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
        Me.btnCancel.Location = New System.Drawing.Point(168, 432)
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
        Me.btnAdd.Location = New System.Drawing.Point(24, 432)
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
        Me.trvItems.Size = New System.Drawing.Size(240, 408)
        Me.trvItems.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.GroupBox5)
        Me.grpMain.Controls.Add(Me.GroupBox4)
        Me.grpMain.Location = New System.Drawing.Point(8, 61)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(744, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.pnlLines)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 224)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(728, 304)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(597, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(116, 30)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Number Of Units in New Asset"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(450, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(131, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "New Asset Purchase Date"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(360, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "New Asset"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(99, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Original Purchase Date"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Original Asset"
        '
        'pnlLines
        '
        Me.pnlLines.AutoScroll = True
        Me.pnlLines.Location = New System.Drawing.Point(1, 40)
        Me.pnlLines.Name = "pnlLines"
        Me.pnlLines.Size = New System.Drawing.Size(726, 258)
        Me.pnlLines.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(221, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(116, 30)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Number Of Units Owned"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.pnlNewAssetDetails)
        Me.GroupBox4.Controls.Add(Me.pnlAssetDetails)
        Me.GroupBox4.Controls.Add(Me.atcAttachments)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(728, 210)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'pnlNewAssetDetails
        '
        Me.pnlNewAssetDetails.Controls.Add(Me.Label7)
        Me.pnlNewAssetDetails.Controls.Add(Me.cboNewAssetClass)
        Me.pnlNewAssetDetails.Controls.Add(Me.Label8)
        Me.pnlNewAssetDetails.Controls.Add(Me.Label19)
        Me.pnlNewAssetDetails.Controls.Add(Me.Label9)
        Me.pnlNewAssetDetails.Controls.Add(Me.Label10)
        Me.pnlNewAssetDetails.Controls.Add(Me.Label11)
        Me.pnlNewAssetDetails.Controls.Add(Me.txtNewShortName)
        Me.pnlNewAssetDetails.Controls.Add(Me.cboExchange)
        Me.pnlNewAssetDetails.Controls.Add(Me.txtNewName)
        Me.pnlNewAssetDetails.Controls.Add(Me.txtNewCode)
        Me.pnlNewAssetDetails.Location = New System.Drawing.Point(313, 8)
        Me.pnlNewAssetDetails.Name = "pnlNewAssetDetails"
        Me.pnlNewAssetDetails.Size = New System.Drawing.Size(286, 122)
        Me.pnlNewAssetDetails.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 23)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "New Asset"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboNewAssetClass
        '
        Me.cboNewAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNewAssetClass.Location = New System.Drawing.Point(166, 5)
        Me.cboNewAssetClass.Name = "cboNewAssetClass"
        Me.cboNewAssetClass.Size = New System.Drawing.Size(115, 21)
        Me.cboNewAssetClass.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(80, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 23)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Exchange:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(80, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 23)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Asset Class:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(80, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 23)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Code:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(80, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 23)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Name:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(80, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 23)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Shortname:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNewShortName
        '
        Me.txtNewShortName.Location = New System.Drawing.Point(166, 97)
        Me.txtNewShortName.Name = "txtNewShortName"
        Me.txtNewShortName.Size = New System.Drawing.Size(115, 21)
        Me.txtNewShortName.TabIndex = 11
        '
        'cboExchange
        '
        Me.cboExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExchange.Location = New System.Drawing.Point(166, 28)
        Me.cboExchange.Name = "cboExchange"
        Me.cboExchange.Size = New System.Drawing.Size(115, 21)
        Me.cboExchange.TabIndex = 8
        '
        'txtNewName
        '
        Me.txtNewName.Location = New System.Drawing.Point(166, 74)
        Me.txtNewName.Name = "txtNewName"
        Me.txtNewName.Size = New System.Drawing.Size(115, 21)
        Me.txtNewName.TabIndex = 10
        '
        'txtNewCode
        '
        Me.txtNewCode.Location = New System.Drawing.Point(166, 51)
        Me.txtNewCode.Name = "txtNewCode"
        Me.txtNewCode.Size = New System.Drawing.Size(115, 21)
        Me.txtNewCode.TabIndex = 9
        '
        'pnlAssetDetails
        '
        Me.pnlAssetDetails.Controls.Add(Me.dtxNumberOfUnits)
        Me.pnlAssetDetails.Controls.Add(Me.Label2)
        Me.pnlAssetDetails.Controls.Add(Me.Label3)
        Me.pnlAssetDetails.Controls.Add(Me.Label4)
        Me.pnlAssetDetails.Controls.Add(Me.cboAssetClass)
        Me.pnlAssetDetails.Controls.Add(Me.cboAssetCode)
        Me.pnlAssetDetails.Controls.Add(Me.dclDateOfEvent)
        Me.pnlAssetDetails.Controls.Add(Me.Label5)
        Me.pnlAssetDetails.Controls.Add(Me.radRatio)
        Me.pnlAssetDetails.Controls.Add(Me.Label6)
        Me.pnlAssetDetails.Controls.Add(Me.dtxRatio)
        Me.pnlAssetDetails.Controls.Add(Me.radNumberOfUnits)
        Me.pnlAssetDetails.Location = New System.Drawing.Point(1, 8)
        Me.pnlAssetDetails.Name = "pnlAssetDetails"
        Me.pnlAssetDetails.Size = New System.Drawing.Size(284, 146)
        Me.pnlAssetDetails.TabIndex = 0
        '
        'dtxNumberOfUnits
        '
        Me.dtxNumberOfUnits.DecimalPlaces = 6
        Me.dtxNumberOfUnits.Enabled = False
        Me.dtxNumberOfUnits.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnits.Location = New System.Drawing.Point(156, 122)
        Me.dtxNumberOfUnits.Name = "dtxNumberOfUnits"
        Me.dtxNumberOfUnits.Size = New System.Drawing.Size(121, 21)
        Me.dtxNumberOfUnits.TabIndex = 6
        Me.dtxNumberOfUnits.Text = "0.000000"
        Me.dtxNumberOfUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.dtxNumberOfUnits, "Total number of units received in the new entity")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Asset Class:  *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Asset Code:  *"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Date of Event:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAssetClass
        '
        Me.cboAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssetClass.Location = New System.Drawing.Point(157, 5)
        Me.cboAssetClass.Name = "cboAssetClass"
        Me.cboAssetClass.Size = New System.Drawing.Size(121, 21)
        Me.cboAssetClass.TabIndex = 0
        '
        'cboAssetCode
        '
        Me.cboAssetCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssetCode.Location = New System.Drawing.Point(157, 29)
        Me.cboAssetCode.Name = "cboAssetCode"
        Me.cboAssetCode.Size = New System.Drawing.Size(121, 21)
        Me.cboAssetCode.TabIndex = 1
        '
        'dclDateOfEvent
        '
        Me.dclDateOfEvent.DateValue = New Date(CType(0, Long))
        Me.dclDateOfEvent.Location = New System.Drawing.Point(157, 53)
        Me.dclDateOfEvent.Name = "dclDateOfEvent"
        Me.dclDateOfEvent.ReadOnly = False
        Me.dclDateOfEvent.SeparatorCharacter = "/"
        Me.dclDateOfEvent.Size = New System.Drawing.Size(121, 24)
        Me.dclDateOfEvent.TabIndex = 2
        Me.dclDateOfEvent.ToolTipText = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 23)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Choose to enter:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radRatio
        '
        Me.radRatio.AutoSize = True
        Me.radRatio.Checked = True
        Me.radRatio.Location = New System.Drawing.Point(7, 102)
        Me.radRatio.Name = "radRatio"
        Me.radRatio.Size = New System.Drawing.Size(92, 17)
        Me.radRatio.TabIndex = 3
        Me.radRatio.TabStop = True
        Me.radRatio.Text = "Ratio of Swap"
        Me.radRatio.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(133, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "1 : "
        '
        'dtxRatio
        '
        Me.dtxRatio.DecimalPlaces = 6
        Me.dtxRatio.EnforceDecimalPlaces = False
        Me.dtxRatio.Location = New System.Drawing.Point(157, 98)
        Me.dtxRatio.Name = "dtxRatio"
        Me.dtxRatio.Size = New System.Drawing.Size(121, 21)
        Me.dtxRatio.TabIndex = 4
        Me.dtxRatio.Text = "0.000000"
        Me.dtxRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'radNumberOfUnits
        '
        Me.radNumberOfUnits.AutoSize = True
        Me.radNumberOfUnits.Location = New System.Drawing.Point(7, 124)
        Me.radNumberOfUnits.Name = "radNumberOfUnits"
        Me.radNumberOfUnits.Size = New System.Drawing.Size(149, 17)
        Me.radNumberOfUnits.TabIndex = 5
        Me.radNumberOfUnits.Text = "Number of Units Received"
        Me.radNumberOfUnits.UseVisualStyleBackColor = True
        '
        'atcAttachments
        '
        Me.atcAttachments.Location = New System.Drawing.Point(395, 136)
        Me.atcAttachments.Name = "atcAttachments"
        Me.atcAttachments.Size = New System.Drawing.Size(318, 71)
        Me.atcAttachments.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(318, 133)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Attachments:"
        '
        'FrmScripForScrip
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmScripForScrip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scrip For Scrip Rollover"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlNewAssetDetails.ResumeLayout(False)
        Me.pnlNewAssetDetails.PerformLayout()
        Me.pnlAssetDetails.ResumeLayout(False)
        Me.pnlAssetDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
