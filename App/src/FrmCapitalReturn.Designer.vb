<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCapitalReturn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents grpAssetDetails As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlLines As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dclDateOfEvent As DateControl
    Friend WithEvents atcAttachments As AttachmentsControl
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents radReturnTotal As System.Windows.Forms.RadioButton
    Friend WithEvents radRepaymentPerUnit As System.Windows.Forms.RadioButton
    Friend WithEvents cboBanks As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbxReturnPerUnit As CurrencyBox
    Friend WithEvents cbxReturnTotal As CurrencyBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PnlDetails As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCapitalReturn))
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
        Me.grpAssetDetails = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlLines = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PnlDetails = New System.Windows.Forms.Panel
        Me.cboBanks = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbxReturnPerUnit = New CurrencyBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxReturnTotal = New CurrencyBox
        Me.cboAssetClass = New System.Windows.Forms.ComboBox
        Me.radReturnTotal = New System.Windows.Forms.RadioButton
        Me.cboAssetCode = New System.Windows.Forms.ComboBox
        Me.radRepaymentPerUnit = New System.Windows.Forms.RadioButton
        Me.dclDateOfEvent = New DateControl
        Me.atcAttachments = New AttachmentsControl
        Me.Label16 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.grpAssetDetails.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.PnlDetails.SuspendLayout()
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
        Me.Label1.Text = "Capital Return"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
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
        Me.btnSave.Image = My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(776, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(915, 24)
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
        Me.GroupBox3.Location = New System.Drawing.Point(760, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 536)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(163, 464)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "       Reverse"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = My.Resources.Resources.Symbol_Add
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
        Me.btnCancel.Image = My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(163, 432)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.Resources.Symbol_Check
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
        Me.grpMain.Controls.Add(Me.grpAssetDetails)
        Me.grpMain.Controls.Add(Me.GroupBox4)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(744, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'grpAssetDetails
        '
        Me.grpAssetDetails.Controls.Add(Me.Label5)
        Me.grpAssetDetails.Controls.Add(Me.pnlLines)
        Me.grpAssetDetails.Controls.Add(Me.Label15)
        Me.grpAssetDetails.Controls.Add(Me.Label13)
        Me.grpAssetDetails.Controls.Add(Me.Label12)
        Me.grpAssetDetails.Controls.Add(Me.Label11)
        Me.grpAssetDetails.Controls.Add(Me.Label10)
        Me.grpAssetDetails.Location = New System.Drawing.Point(8, 181)
        Me.grpAssetDetails.Name = "grpAssetDetails"
        Me.grpAssetDetails.Size = New System.Drawing.Size(728, 347)
        Me.grpAssetDetails.TabIndex = 1
        Me.grpAssetDetails.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(190, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 32)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Number of Units Owned on Event Date"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLines
        '
        Me.pnlLines.AutoScroll = True
        Me.pnlLines.Location = New System.Drawing.Point(8, 52)
        Me.pnlLines.Name = "pnlLines"
        Me.pnlLines.Size = New System.Drawing.Size(712, 289)
        Me.pnlLines.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(588, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 32)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Cost Base per Unit After Return"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(463, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 32)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Capital Return per Unit"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(332, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 32)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Cost Base per Unit Before Return"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(79, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 23)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Asset Description"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(15, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 23)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Asset ID"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PnlDetails)
        Me.GroupBox4.Controls.Add(Me.atcAttachments)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(728, 167)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'PnlDetails
        '
        Me.PnlDetails.Controls.Add(Me.cboBanks)
        Me.PnlDetails.Controls.Add(Me.Label2)
        Me.PnlDetails.Controls.Add(Me.Label6)
        Me.PnlDetails.Controls.Add(Me.Label3)
        Me.PnlDetails.Controls.Add(Me.cbxReturnPerUnit)
        Me.PnlDetails.Controls.Add(Me.Label4)
        Me.PnlDetails.Controls.Add(Me.cbxReturnTotal)
        Me.PnlDetails.Controls.Add(Me.cboAssetClass)
        Me.PnlDetails.Controls.Add(Me.radReturnTotal)
        Me.PnlDetails.Controls.Add(Me.cboAssetCode)
        Me.PnlDetails.Controls.Add(Me.radRepaymentPerUnit)
        Me.PnlDetails.Controls.Add(Me.dclDateOfEvent)
        Me.PnlDetails.Location = New System.Drawing.Point(12, 12)
        Me.PnlDetails.Name = "PnlDetails"
        Me.PnlDetails.Size = New System.Drawing.Size(282, 152)
        Me.PnlDetails.TabIndex = 0
        '
        'cboBanks
        '
        Me.cboBanks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBanks.Location = New System.Drawing.Point(157, 127)
        Me.cboBanks.Name = "cboBanks"
        Me.cboBanks.Size = New System.Drawing.Size(121, 21)
        Me.cboBanks.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Asset Class:  *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 23)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Bank Account:  *"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Asset Code:  *"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxReturnPerUnit
        '
        Me.cbxReturnPerUnit.DecimalPlaces = 2
        Me.cbxReturnPerUnit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxReturnPerUnit.EnforceDecimalPlaces = False
        Me.cbxReturnPerUnit.Location = New System.Drawing.Point(158, 103)
        Me.cbxReturnPerUnit.Name = "cbxReturnPerUnit"
        Me.cbxReturnPerUnit.Size = New System.Drawing.Size(120, 21)
        Me.cbxReturnPerUnit.TabIndex = 6
        Me.cbxReturnPerUnit.Text = "$ 0.00"
        Me.cbxReturnPerUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Date of Event:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxReturnTotal
        '
        Me.cbxReturnTotal.DecimalPlaces = 2
        Me.cbxReturnTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxReturnTotal.EnforceDecimalPlaces = False
        Me.cbxReturnTotal.Location = New System.Drawing.Point(158, 80)
        Me.cbxReturnTotal.Name = "cbxReturnTotal"
        Me.cbxReturnTotal.Size = New System.Drawing.Size(120, 21)
        Me.cbxReturnTotal.TabIndex = 4
        Me.cbxReturnTotal.Text = "$ 0.00"
        Me.cbxReturnTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboAssetClass
        '
        Me.cboAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssetClass.Location = New System.Drawing.Point(158, 5)
        Me.cboAssetClass.Name = "cboAssetClass"
        Me.cboAssetClass.Size = New System.Drawing.Size(121, 21)
        Me.cboAssetClass.TabIndex = 0
        '
        'radReturnTotal
        '
        Me.radReturnTotal.AutoSize = True
        Me.radReturnTotal.Checked = True
        Me.radReturnTotal.Location = New System.Drawing.Point(6, 81)
        Me.radReturnTotal.Name = "radReturnTotal"
        Me.radReturnTotal.Size = New System.Drawing.Size(83, 17)
        Me.radReturnTotal.TabIndex = 3
        Me.radReturnTotal.TabStop = True
        Me.radReturnTotal.Text = "Return total"
        Me.radReturnTotal.UseVisualStyleBackColor = True
        '
        'cboAssetCode
        '
        Me.cboAssetCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssetCode.Location = New System.Drawing.Point(158, 29)
        Me.cboAssetCode.Name = "cboAssetCode"
        Me.cboAssetCode.Size = New System.Drawing.Size(121, 21)
        Me.cboAssetCode.TabIndex = 1
        '
        'radRepaymentPerUnit
        '
        Me.radRepaymentPerUnit.AutoSize = True
        Me.radRepaymentPerUnit.Location = New System.Drawing.Point(8, 104)
        Me.radRepaymentPerUnit.Name = "radRepaymentPerUnit"
        Me.radRepaymentPerUnit.Size = New System.Drawing.Size(98, 17)
        Me.radRepaymentPerUnit.TabIndex = 5
        Me.radRepaymentPerUnit.Text = "Return per unit"
        Me.radRepaymentPerUnit.UseVisualStyleBackColor = True
        '
        'dclDateOfEvent
        '
        Me.dclDateOfEvent.DateValue = New Date(CType(0, Long))
        Me.dclDateOfEvent.Location = New System.Drawing.Point(158, 53)
        Me.dclDateOfEvent.Name = "dclDateOfEvent"
        Me.dclDateOfEvent.ReadOnly = False
        Me.dclDateOfEvent.SeparatorCharacter = "/"
        Me.dclDateOfEvent.Size = New System.Drawing.Size(120, 24)
        Me.dclDateOfEvent.TabIndex = 2
        Me.dclDateOfEvent.ToolTipText = ""
        '
        'atcAttachments
        '
        Me.atcAttachments.Location = New System.Drawing.Point(400, 16)
        Me.atcAttachments.Name = "atcAttachments"
        Me.atcAttachments.Size = New System.Drawing.Size(320, 96)
        Me.atcAttachments.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(314, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 23)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Attachments:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(17, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(144, 13)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Foreign Exchange Calculator"
        '
        'FrmCapitalReturn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCapitalReturn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Capital Return"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpAssetDetails.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.PnlDetails.ResumeLayout(False)
        Me.PnlDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
