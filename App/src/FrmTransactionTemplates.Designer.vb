Partial Class FrmTransactionTemplates
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cmbTransType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTransType As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents grpJournals As System.Windows.Forms.GroupBox
    Friend WithEvents grpPayments As System.Windows.Forms.GroupBox
    Friend WithEvents grpReceipts As System.Windows.Forms.GroupBox
    Friend WithEvents pnlFrequency As System.Windows.Forms.GroupBox
    Friend WithEvents chkRegularTrans As System.Windows.Forms.CheckBox
    Friend WithEvents pnlRegDetails As System.Windows.Forms.Panel
    Friend WithEvents txtFreqNum As System.Windows.Forms.TextBox
    Friend WithEvents cmbFreqPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dteEnd As DateControl
    Friend WithEvents dteStart As DateControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSaveTemplate As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTransactionTemplates))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.trvItems = New System.Windows.Forms.TreeView
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.cmbTransType = New System.Windows.Forms.ComboBox
        Me.lblTransType = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.grpJournals = New System.Windows.Forms.GroupBox
        Me.grpPayments = New System.Windows.Forms.GroupBox
        Me.grpReceipts = New System.Windows.Forms.GroupBox
        Me.pnlFrequency = New System.Windows.Forms.GroupBox
        Me.chkRegularTrans = New System.Windows.Forms.CheckBox
        Me.pnlRegDetails = New System.Windows.Forms.Panel
        Me.txtFreqNum = New System.Windows.Forms.TextBox
        Me.cmbFreqPeriod = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dteEnd = New DateControl
        Me.dteStart = New DateControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSaveTemplate = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.pnlFrequency.SuspendLayout()
        Me.pnlRegDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(661, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Transaction Templates"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 464)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(661, 64)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(486, 28)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.Visible = False
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(572, 28)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.btnLoad)
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Location = New System.Drawing.Point(337, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(332, 398)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(243, 354)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "       Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLoad
        '
        Me.btnLoad.Image = Global.My.Resources.Resources.Folder_1_Open
        Me.btnLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLoad.Location = New System.Drawing.Point(157, 354)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(80, 25)
        Me.btnLoad.TabIndex = 1
        Me.btnLoad.Text = "       Load"
        Me.btnLoad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(315, 320)
        Me.trvItems.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.txtName)
        Me.grpMain.Controls.Add(Me.cmbTransType)
        Me.grpMain.Controls.Add(Me.lblTransType)
        Me.grpMain.Controls.Add(Me.lblName)
        Me.grpMain.Enabled = False
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(323, 78)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(159, 18)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(148, 21)
        Me.txtName.TabIndex = 0
        '
        'cmbTransType
        '
        Me.cmbTransType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransType.FormattingEnabled = True
        Me.cmbTransType.Location = New System.Drawing.Point(159, 45)
        Me.cmbTransType.Name = "cmbTransType"
        Me.cmbTransType.Size = New System.Drawing.Size(148, 21)
        Me.cmbTransType.TabIndex = 1
        '
        'lblTransType
        '
        Me.lblTransType.AutoSize = True
        Me.lblTransType.Location = New System.Drawing.Point(17, 48)
        Me.lblTransType.Name = "lblTransType"
        Me.lblTransType.Size = New System.Drawing.Size(97, 13)
        Me.lblTransType.TabIndex = 1
        Me.lblTransType.Text = "Transaction Type: "
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(17, 21)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(41, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name: "
        '
        'grpJournals
        '
        Me.grpJournals.Location = New System.Drawing.Point(8, 328)
        Me.grpJournals.Name = "grpJournals"
        Me.grpJournals.Size = New System.Drawing.Size(323, 136)
        Me.grpJournals.TabIndex = 6
        Me.grpJournals.TabStop = False
        Me.grpJournals.Text = "General Journals"
        Me.grpJournals.Visible = False
        '
        'grpPayments
        '
        Me.grpPayments.Location = New System.Drawing.Point(8, 328)
        Me.grpPayments.Name = "grpPayments"
        Me.grpPayments.Size = New System.Drawing.Size(323, 136)
        Me.grpPayments.TabIndex = 4
        Me.grpPayments.TabStop = False
        Me.grpPayments.Text = "Cash Payments"
        Me.grpPayments.Visible = False
        '
        'grpReceipts
        '
        Me.grpReceipts.Location = New System.Drawing.Point(8, 328)
        Me.grpReceipts.Name = "grpReceipts"
        Me.grpReceipts.Size = New System.Drawing.Size(323, 136)
        Me.grpReceipts.TabIndex = 6
        Me.grpReceipts.TabStop = False
        Me.grpReceipts.Text = "Cash Receipts"
        Me.grpReceipts.Visible = False
        '
        'pnlFrequency
        '
        Me.pnlFrequency.Controls.Add(Me.chkRegularTrans)
        Me.pnlFrequency.Controls.Add(Me.pnlRegDetails)
        Me.pnlFrequency.Location = New System.Drawing.Point(8, 148)
        Me.pnlFrequency.Name = "pnlFrequency"
        Me.pnlFrequency.Size = New System.Drawing.Size(323, 126)
        Me.pnlFrequency.TabIndex = 1
        Me.pnlFrequency.TabStop = False
        Me.pnlFrequency.Text = "Regular Transaction Frequency"
        '
        'chkRegularTrans
        '
        Me.chkRegularTrans.AutoSize = True
        Me.chkRegularTrans.Location = New System.Drawing.Point(159, 20)
        Me.chkRegularTrans.Name = "chkRegularTrans"
        Me.chkRegularTrans.Size = New System.Drawing.Size(155, 17)
        Me.chkRegularTrans.TabIndex = 0
        Me.chkRegularTrans.Text = "Set as Regular Transaction"
        Me.chkRegularTrans.UseVisualStyleBackColor = True
        '
        'pnlRegDetails
        '
        Me.pnlRegDetails.Controls.Add(Me.txtFreqNum)
        Me.pnlRegDetails.Controls.Add(Me.cmbFreqPeriod)
        Me.pnlRegDetails.Controls.Add(Me.Label4)
        Me.pnlRegDetails.Controls.Add(Me.dteEnd)
        Me.pnlRegDetails.Controls.Add(Me.dteStart)
        Me.pnlRegDetails.Controls.Add(Me.Label3)
        Me.pnlRegDetails.Controls.Add(Me.Label2)
        Me.pnlRegDetails.Enabled = False
        Me.pnlRegDetails.Location = New System.Drawing.Point(6, 38)
        Me.pnlRegDetails.Name = "pnlRegDetails"
        Me.pnlRegDetails.Size = New System.Drawing.Size(311, 82)
        Me.pnlRegDetails.TabIndex = 15
        '
        'txtFreqNum
        '
        Me.txtFreqNum.Location = New System.Drawing.Point(153, 56)
        Me.txtFreqNum.Name = "txtFreqNum"
        Me.txtFreqNum.Size = New System.Drawing.Size(24, 21)
        Me.txtFreqNum.TabIndex = 2
        '
        'cmbFreqPeriod
        '
        Me.cmbFreqPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFreqPeriod.FormattingEnabled = True
        Me.cmbFreqPeriod.Location = New System.Drawing.Point(193, 56)
        Me.cmbFreqPeriod.Name = "cmbFreqPeriod"
        Me.cmbFreqPeriod.Size = New System.Drawing.Size(92, 21)
        Me.cmbFreqPeriod.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Frequency (once every)  *"
        '
        'dteEnd
        '
        Me.dteEnd.DateValue = New Date(CType(0, Long))
        Me.dteEnd.Location = New System.Drawing.Point(153, 30)
        Me.dteEnd.Name = "dteEnd"
        Me.dteEnd.ReadOnly = False
        Me.dteEnd.SeparatorCharacter = "/"
        Me.dteEnd.Size = New System.Drawing.Size(128, 24)
        Me.dteEnd.TabIndex = 1
        Me.dteEnd.ToolTipText = ""
        '
        'dteStart
        '
        Me.dteStart.DateValue = New Date(CType(0, Long))
        Me.dteStart.Location = New System.Drawing.Point(153, 3)
        Me.dteStart.Name = "dteStart"
        Me.dteStart.ReadOnly = False
        Me.dteStart.SeparatorCharacter = "/"
        Me.dteStart.Size = New System.Drawing.Size(128, 24)
        Me.dteStart.TabIndex = 0
        Me.dteStart.ToolTipText = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "End Date:  *"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Start Date:  *"
        '
        'btnSaveTemplate
        '
        Me.btnSaveTemplate.Image = Global.My.Resources.Resources.Floppy
        Me.btnSaveTemplate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveTemplate.Location = New System.Drawing.Point(207, 280)
        Me.btnSaveTemplate.Name = "btnSaveTemplate"
        Me.btnSaveTemplate.Size = New System.Drawing.Size(118, 25)
        Me.btnSaveTemplate.TabIndex = 3
        Me.btnSaveTemplate.Text = "       Save Template"
        Me.btnSaveTemplate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveTemplate.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(104, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Test"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'FrmTransactionTemplates
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(676, 540)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnSaveTemplate)
        Me.Controls.Add(Me.pnlFrequency)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpPayments)
        Me.Controls.Add(Me.grpJournals)
        Me.Controls.Add(Me.grpReceipts)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTransactionTemplates"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Templates"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.pnlFrequency.ResumeLayout(False)
        Me.pnlFrequency.PerformLayout()
        Me.pnlRegDetails.ResumeLayout(False)
        Me.pnlRegDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
