<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBonusUnits
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpTop As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents cboAssetCode As System.Windows.Forms.ComboBox
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlLines As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dclDateOfEvent As DateControl
    Friend WithEvents atcAttachments As AttachmentsControl
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtxNumberOfUnitsReceived As DecimalTextBox
    Friend WithEvents dtxNumberOfUnitsAllocated As DecimalTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtxNumberOfUnitsUnallocated As DecimalTextBox
    Friend WithEvents PnlDetails As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBonusUnits))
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
        Me.grpBottom = New System.Windows.Forms.GroupBox
        Me.pnlLines = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.grpTop = New System.Windows.Forms.GroupBox
        Me.PnlDetails = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtxNumberOfUnitsUnallocated = New DecimalTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtxNumberOfUnitsAllocated = New DecimalTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboAssetClass = New System.Windows.Forms.ComboBox
        Me.cboAssetCode = New System.Windows.Forms.ComboBox
        Me.dtxNumberOfUnitsReceived = New DecimalTextBox
        Me.dclDateOfEvent = New DateControl
        Me.atcAttachments = New AttachmentsControl
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.grpBottom.SuspendLayout()
        Me.grpTop.SuspendLayout()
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
        Me.Label1.Text = "Bonus Units"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 3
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
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(163, 464)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 3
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
        Me.grpMain.Controls.Add(Me.grpBottom)
        Me.grpMain.Controls.Add(Me.grpTop)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(744, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'grpBottom
        '
        Me.grpBottom.Controls.Add(Me.pnlLines)
        Me.grpBottom.Controls.Add(Me.Label15)
        Me.grpBottom.Controls.Add(Me.Label14)
        Me.grpBottom.Controls.Add(Me.Label13)
        Me.grpBottom.Controls.Add(Me.Label12)
        Me.grpBottom.Controls.Add(Me.Label11)
        Me.grpBottom.Controls.Add(Me.Label10)
        Me.grpBottom.Location = New System.Drawing.Point(8, 184)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.Size = New System.Drawing.Size(728, 344)
        Me.grpBottom.TabIndex = 1
        Me.grpBottom.TabStop = False
        '
        'pnlLines
        '
        Me.pnlLines.AutoScroll = True
        Me.pnlLines.Location = New System.Drawing.Point(8, 48)
        Me.pnlLines.Name = "pnlLines"
        Me.pnlLines.Size = New System.Drawing.Size(712, 280)
        Me.pnlLines.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(584, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 32)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Cost Base per Unit After Bonus"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(472, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 32)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Number of Units After Bonus"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(344, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 32)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Bonus Units Allocated"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(224, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 32)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Number of Units Before Bonus"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(72, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 23)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Asset Description"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 23)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Asset ID"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpTop
        '
        Me.grpTop.Controls.Add(Me.PnlDetails)
        Me.grpTop.Controls.Add(Me.atcAttachments)
        Me.grpTop.Controls.Add(Me.Label16)
        Me.grpTop.Location = New System.Drawing.Point(8, 8)
        Me.grpTop.Name = "grpTop"
        Me.grpTop.Size = New System.Drawing.Size(728, 176)
        Me.grpTop.TabIndex = 0
        Me.grpTop.TabStop = False
        '
        'PnlDetails
        '
        Me.PnlDetails.Controls.Add(Me.Label2)
        Me.PnlDetails.Controls.Add(Me.dtxNumberOfUnitsUnallocated)
        Me.PnlDetails.Controls.Add(Me.Label3)
        Me.PnlDetails.Controls.Add(Me.Label7)
        Me.PnlDetails.Controls.Add(Me.Label4)
        Me.PnlDetails.Controls.Add(Me.dtxNumberOfUnitsAllocated)
        Me.PnlDetails.Controls.Add(Me.Label5)
        Me.PnlDetails.Controls.Add(Me.Label6)
        Me.PnlDetails.Controls.Add(Me.cboAssetClass)
        Me.PnlDetails.Controls.Add(Me.cboAssetCode)
        Me.PnlDetails.Controls.Add(Me.dtxNumberOfUnitsReceived)
        Me.PnlDetails.Controls.Add(Me.dclDateOfEvent)
        Me.PnlDetails.Location = New System.Drawing.Point(5, 11)
        Me.PnlDetails.Name = "PnlDetails"
        Me.PnlDetails.Size = New System.Drawing.Size(289, 163)
        Me.PnlDetails.TabIndex = 0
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
        'dtxNumberOfUnitsUnallocated
        '
        Me.dtxNumberOfUnitsUnallocated.DecimalPlaces = 4
        Me.dtxNumberOfUnitsUnallocated.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnitsUnallocated.Location = New System.Drawing.Point(158, 133)
        Me.dtxNumberOfUnitsUnallocated.Name = "dtxNumberOfUnitsUnallocated"
        Me.dtxNumberOfUnitsUnallocated.ReadOnly = True
        Me.dtxNumberOfUnitsUnallocated.Size = New System.Drawing.Size(120, 21)
        Me.dtxNumberOfUnitsUnallocated.TabIndex = 5
        Me.dtxNumberOfUnitsUnallocated.Text = "0.0000"
        Me.dtxNumberOfUnitsUnallocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 23)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Number of Units Unallocated:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Date of Event:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtxNumberOfUnitsAllocated
        '
        Me.dtxNumberOfUnitsAllocated.DecimalPlaces = 4
        Me.dtxNumberOfUnitsAllocated.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnitsAllocated.Location = New System.Drawing.Point(158, 109)
        Me.dtxNumberOfUnitsAllocated.Name = "dtxNumberOfUnitsAllocated"
        Me.dtxNumberOfUnitsAllocated.ReadOnly = True
        Me.dtxNumberOfUnitsAllocated.Size = New System.Drawing.Size(120, 21)
        Me.dtxNumberOfUnitsAllocated.TabIndex = 4
        Me.dtxNumberOfUnitsAllocated.Text = "0.0000"
        Me.dtxNumberOfUnitsAllocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Number of Units Received:  *"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 23)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Number of Units Allocated:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAssetClass
        '
        Me.cboAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssetClass.Location = New System.Drawing.Point(158, 5)
        Me.cboAssetClass.Name = "cboAssetClass"
        Me.cboAssetClass.Size = New System.Drawing.Size(121, 21)
        Me.cboAssetClass.TabIndex = 0
        '
        'cboAssetCode
        '
        Me.cboAssetCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssetCode.Location = New System.Drawing.Point(158, 29)
        Me.cboAssetCode.Name = "cboAssetCode"
        Me.cboAssetCode.Size = New System.Drawing.Size(121, 21)
        Me.cboAssetCode.TabIndex = 1
        '
        'dtxNumberOfUnitsReceived
        '
        Me.dtxNumberOfUnitsReceived.DecimalPlaces = 4
        Me.dtxNumberOfUnitsReceived.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnitsReceived.Location = New System.Drawing.Point(158, 85)
        Me.dtxNumberOfUnitsReceived.Name = "dtxNumberOfUnitsReceived"
        Me.dtxNumberOfUnitsReceived.Size = New System.Drawing.Size(120, 21)
        Me.dtxNumberOfUnitsReceived.TabIndex = 3
        Me.dtxNumberOfUnitsReceived.Text = "0.0000"
        Me.dtxNumberOfUnitsReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dclDateOfEvent
        '
        Me.dclDateOfEvent.DateValue = New Date(CType(0, Long))
        Me.dclDateOfEvent.Location = New System.Drawing.Point(158, 53)
        Me.dclDateOfEvent.Name = "dclDateOfEvent"
        Me.dclDateOfEvent.ReadOnly = False
        Me.dclDateOfEvent.SeparatorCharacter = "/"
        Me.dclDateOfEvent.Size = New System.Drawing.Size(128, 24)
        Me.dclDateOfEvent.TabIndex = 2
        Me.dclDateOfEvent.ToolTipText = ""
        '
        'atcAttachments
        '
        Me.atcAttachments.Location = New System.Drawing.Point(400, 16)
        Me.atcAttachments.Name = "atcAttachments"
        Me.atcAttachments.Size = New System.Drawing.Size(320, 96)
        Me.atcAttachments.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(328, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 23)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Attachments:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmBonusUnits
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmBonusUnits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bonus Units"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpBottom.ResumeLayout(False)
        Me.grpTop.ResumeLayout(False)
        Me.PnlDetails.ResumeLayout(False)
        Me.PnlDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
