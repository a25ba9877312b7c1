<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIncomeTax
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIncomeTax))
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.GrpTaxSchedule = New System.Windows.Forms.GroupBox
        Me.LnkNewSchedule = New System.Windows.Forms.LinkLabel
        Me.BtnCancelSchedule = New System.Windows.Forms.Button
        Me.BtnAddSchedule = New System.Windows.Forms.Button
        Me.TxtAllowanceAmount = New CurrencyBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtScheduleName = New System.Windows.Forms.TextBox
        Me.GrpIncomeTaxDetails = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ChkNoUpperLimit = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.DclRate = New DecimalTextBox
        Me.aclOwingAccount = New AccountLine
        Me.CurFlatFee = New CurrencyBox
        Me.aclPaidAccount = New AccountLine
        Me.CurUpperLimit = New CurrencyBox
        Me.CurLowerLimit = New CurrencyBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.DctTo = New DateControl
        Me.DctFrom = New DateControl
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TxtShortName = New System.Windows.Forms.TextBox
        Me.GrpTree = New System.Windows.Forms.GroupBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.trvTaxes = New System.Windows.Forms.TreeView
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.GrpControls = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grpMain.SuspendLayout()
        Me.GrpTaxSchedule.SuspendLayout()
        Me.GrpIncomeTaxDetails.SuspendLayout()
        Me.GrpTree.SuspendLayout()
        Me.GrpControls.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMain
        '
        Me.grpMain.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpMain.Controls.Add(Me.GrpTaxSchedule)
        Me.grpMain.Controls.Add(Me.GrpIncomeTaxDetails)
        Me.grpMain.Location = New System.Drawing.Point(5, 65)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(468, 334)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'GrpTaxSchedule
        '
        Me.GrpTaxSchedule.Controls.Add(Me.LnkNewSchedule)
        Me.GrpTaxSchedule.Controls.Add(Me.BtnCancelSchedule)
        Me.GrpTaxSchedule.Controls.Add(Me.BtnAddSchedule)
        Me.GrpTaxSchedule.Controls.Add(Me.TxtAllowanceAmount)
        Me.GrpTaxSchedule.Controls.Add(Me.Label3)
        Me.GrpTaxSchedule.Controls.Add(Me.Label1)
        Me.GrpTaxSchedule.Controls.Add(Me.TxtScheduleName)
        Me.GrpTaxSchedule.Location = New System.Drawing.Point(7, 11)
        Me.GrpTaxSchedule.Name = "GrpTaxSchedule"
        Me.GrpTaxSchedule.Size = New System.Drawing.Size(455, 71)
        Me.GrpTaxSchedule.TabIndex = 0
        Me.GrpTaxSchedule.TabStop = False
        '
        'LnkNewSchedule
        '
        Me.LnkNewSchedule.AutoSize = True
        Me.LnkNewSchedule.Location = New System.Drawing.Point(315, 50)
        Me.LnkNewSchedule.Name = "LnkNewSchedule"
        Me.LnkNewSchedule.Size = New System.Drawing.Size(117, 13)
        Me.LnkNewSchedule.TabIndex = 2
        Me.LnkNewSchedule.TabStop = True
        Me.LnkNewSchedule.Text = "Add New Tax Schedule"
        '
        'BtnCancelSchedule
        '
        Me.BtnCancelSchedule.Location = New System.Drawing.Point(383, 45)
        Me.BtnCancelSchedule.Name = "BtnCancelSchedule"
        Me.BtnCancelSchedule.Size = New System.Drawing.Size(52, 23)
        Me.BtnCancelSchedule.TabIndex = 4
        Me.BtnCancelSchedule.Text = "Cancel"
        Me.BtnCancelSchedule.UseVisualStyleBackColor = True
        Me.BtnCancelSchedule.Visible = False
        '
        'BtnAddSchedule
        '
        Me.BtnAddSchedule.Location = New System.Drawing.Point(325, 45)
        Me.BtnAddSchedule.Name = "BtnAddSchedule"
        Me.BtnAddSchedule.Size = New System.Drawing.Size(52, 23)
        Me.BtnAddSchedule.TabIndex = 3
        Me.BtnAddSchedule.Text = "Add"
        Me.BtnAddSchedule.UseVisualStyleBackColor = True
        Me.BtnAddSchedule.Visible = False
        '
        'TxtAllowanceAmount
        '
        Me.TxtAllowanceAmount.DecimalPlaces = 2
        Me.TxtAllowanceAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.TxtAllowanceAmount.EnforceDecimalPlaces = False
        Me.TxtAllowanceAmount.Location = New System.Drawing.Point(106, 43)
        Me.TxtAllowanceAmount.Name = "TxtAllowanceAmount"
        Me.TxtAllowanceAmount.Size = New System.Drawing.Size(112, 21)
        Me.TxtAllowanceAmount.TabIndex = 1
        Me.TxtAllowanceAmount.Text = "$ 0.00"
        Me.TxtAllowanceAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(2, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Allowance Amount:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Schedule Name:  *"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtScheduleName
        '
        Me.TxtScheduleName.Location = New System.Drawing.Point(106, 19)
        Me.TxtScheduleName.Name = "TxtScheduleName"
        Me.TxtScheduleName.Size = New System.Drawing.Size(198, 21)
        Me.TxtScheduleName.TabIndex = 0
        '
        'GrpIncomeTaxDetails
        '
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label9)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.ChkNoUpperLimit)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label10)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.DclRate)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.aclOwingAccount)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.CurFlatFee)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.aclPaidAccount)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.CurUpperLimit)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.CurLowerLimit)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label11)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label12)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label13)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label14)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.DctTo)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.DctFrom)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label15)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label16)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.Label17)
        Me.GrpIncomeTaxDetails.Controls.Add(Me.TxtShortName)
        Me.GrpIncomeTaxDetails.Location = New System.Drawing.Point(7, 86)
        Me.GrpIncomeTaxDetails.Name = "GrpIncomeTaxDetails"
        Me.GrpIncomeTaxDetails.Size = New System.Drawing.Size(455, 240)
        Me.GrpIncomeTaxDetails.TabIndex = 1
        Me.GrpIncomeTaxDetails.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(2, 201)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 23)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Paid Account:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkNoUpperLimit
        '
        Me.ChkNoUpperLimit.AutoSize = True
        Me.ChkNoUpperLimit.Location = New System.Drawing.Point(223, 107)
        Me.ChkNoUpperLimit.Name = "ChkNoUpperLimit"
        Me.ChkNoUpperLimit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ChkNoUpperLimit.Size = New System.Drawing.Size(103, 17)
        Me.ChkNoUpperLimit.TabIndex = 5
        Me.ChkNoUpperLimit.Text = "or no upper limit"
        Me.ChkNoUpperLimit.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(2, 176)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 23)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Owing Account:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DclRate
        '
        Me.DclRate.DecimalPlaces = 2
        Me.DclRate.EnforceDecimalPlaces = False
        Me.DclRate.Location = New System.Drawing.Point(106, 129)
        Me.DclRate.Name = "DclRate"
        Me.DclRate.Size = New System.Drawing.Size(112, 21)
        Me.DclRate.TabIndex = 6
        Me.DclRate.Text = "0.00"
        Me.DclRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'aclOwingAccount
        '
        Me.aclOwingAccount.Account = Nothing
        Me.aclOwingAccount.AccountNumber = ""
        Me.aclOwingAccount.Filter = AccountPickerFilter.None
        Me.aclOwingAccount.Location = New System.Drawing.Point(106, 176)
        Me.aclOwingAccount.Name = "aclOwingAccount"
        Me.aclOwingAccount.Size = New System.Drawing.Size(256, 24)
        Me.aclOwingAccount.TabIndex = 8
        Me.aclOwingAccount.ToolTip_Browse = ""
        Me.aclOwingAccount.ToolTip_TextBox = ""
        '
        'CurFlatFee
        '
        Me.CurFlatFee.DecimalPlaces = 2
        Me.CurFlatFee.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CurFlatFee.EnforceDecimalPlaces = False
        Me.CurFlatFee.Location = New System.Drawing.Point(106, 152)
        Me.CurFlatFee.Name = "CurFlatFee"
        Me.CurFlatFee.Size = New System.Drawing.Size(112, 21)
        Me.CurFlatFee.TabIndex = 7
        Me.CurFlatFee.Text = "$ 0.00"
        Me.CurFlatFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'aclPaidAccount
        '
        Me.aclPaidAccount.Account = Nothing
        Me.aclPaidAccount.AccountNumber = ""
        Me.aclPaidAccount.Filter = AccountPickerFilter.None
        Me.aclPaidAccount.Location = New System.Drawing.Point(106, 201)
        Me.aclPaidAccount.Name = "aclPaidAccount"
        Me.aclPaidAccount.Size = New System.Drawing.Size(256, 24)
        Me.aclPaidAccount.TabIndex = 9
        Me.aclPaidAccount.ToolTip_Browse = ""
        Me.aclPaidAccount.ToolTip_TextBox = ""
        '
        'CurUpperLimit
        '
        Me.CurUpperLimit.DecimalPlaces = 2
        Me.CurUpperLimit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CurUpperLimit.EnforceDecimalPlaces = False
        Me.CurUpperLimit.Location = New System.Drawing.Point(106, 106)
        Me.CurUpperLimit.Name = "CurUpperLimit"
        Me.CurUpperLimit.Size = New System.Drawing.Size(112, 21)
        Me.CurUpperLimit.TabIndex = 4
        Me.CurUpperLimit.Text = "$ 0.00"
        Me.CurUpperLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CurLowerLimit
        '
        Me.CurLowerLimit.DecimalPlaces = 2
        Me.CurLowerLimit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CurLowerLimit.EnforceDecimalPlaces = False
        Me.CurLowerLimit.Location = New System.Drawing.Point(106, 83)
        Me.CurLowerLimit.Name = "CurLowerLimit"
        Me.CurLowerLimit.Size = New System.Drawing.Size(112, 21)
        Me.CurLowerLimit.TabIndex = 3
        Me.CurLowerLimit.Text = "$ 0.00"
        Me.CurLowerLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(2, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 23)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Upper Limit:  *"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(2, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 23)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Lower Limit:  *"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(2, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 23)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Marginal Rate (%):"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(2, 151)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 23)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Flat Fee:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DctTo
        '
        Me.DctTo.DateValue = New Date(CType(0, Long))
        Me.DctTo.Location = New System.Drawing.Point(106, 59)
        Me.DctTo.Name = "DctTo"
        Me.DctTo.ReadOnly = False
        Me.DctTo.SeparatorCharacter = "/"
        Me.DctTo.Size = New System.Drawing.Size(128, 24)
        Me.DctTo.TabIndex = 2
        Me.DctTo.ToolTipText = ""
        '
        'DctFrom
        '
        Me.DctFrom.DateValue = New Date(CType(0, Long))
        Me.DctFrom.Location = New System.Drawing.Point(106, 36)
        Me.DctFrom.Name = "DctFrom"
        Me.DctFrom.ReadOnly = False
        Me.DctFrom.SeparatorCharacter = "/"
        Me.DctFrom.Size = New System.Drawing.Size(128, 24)
        Me.DctFrom.TabIndex = 1
        Me.DctFrom.ToolTipText = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(2, 58)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 23)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Date To:  *"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(2, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 23)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Date From:  *"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(2, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 23)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Shortname:  *"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtShortName
        '
        Me.TxtShortName.Location = New System.Drawing.Point(106, 13)
        Me.TxtShortName.Name = "TxtShortName"
        Me.TxtShortName.Size = New System.Drawing.Size(198, 21)
        Me.TxtShortName.TabIndex = 0
        '
        'GrpTree
        '
        Me.GrpTree.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GrpTree.Controls.Add(Me.btnRemove)
        Me.GrpTree.Controls.Add(Me.btnAddNew)
        Me.GrpTree.Controls.Add(Me.btnAdd)
        Me.GrpTree.Controls.Add(Me.btnCancel)
        Me.GrpTree.Controls.Add(Me.trvTaxes)
        Me.GrpTree.Location = New System.Drawing.Point(479, 65)
        Me.GrpTree.Name = "GrpTree"
        Me.GrpTree.Size = New System.Drawing.Size(202, 334)
        Me.GrpTree.TabIndex = 1
        Me.GrpTree.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(106, 307)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "      Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(25, 307)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "      Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(25, 275)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 25)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "      Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(106, 275)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "      Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trvTaxes
        '
        Me.trvTaxes.Location = New System.Drawing.Point(9, 19)
        Me.trvTaxes.Name = "trvTaxes"
        Me.trvTaxes.Size = New System.Drawing.Size(186, 250)
        Me.trvTaxes.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(499, 19)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(344, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Income Tax Schedule"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(580, 19)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'GrpControls
        '
        Me.GrpControls.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GrpControls.Controls.Add(Me.btnSave)
        Me.GrpControls.Controls.Add(Me.btnExit)
        Me.GrpControls.Location = New System.Drawing.Point(5, 405)
        Me.GrpControls.Name = "GrpControls"
        Me.GrpControls.Size = New System.Drawing.Size(676, 55)
        Me.GrpControls.TabIndex = 2
        Me.GrpControls.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(5, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(676, 70)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'FrmIncomeTax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 464)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GrpTree)
        Me.Controls.Add(Me.GrpControls)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmIncomeTax"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Income Tax Schedule"
        Me.grpMain.ResumeLayout(False)
        Me.GrpTaxSchedule.ResumeLayout(False)
        Me.GrpTaxSchedule.PerformLayout()
        Me.GrpIncomeTaxDetails.ResumeLayout(False)
        Me.GrpIncomeTaxDetails.PerformLayout()
        Me.GrpTree.ResumeLayout(False)
        Me.GrpControls.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents aclOwingAccount As AccountLine
    Friend WithEvents aclPaidAccount As AccountLine
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GrpTree As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents trvTaxes As System.Windows.Forms.TreeView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GrpControls As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GrpTaxSchedule As System.Windows.Forms.GroupBox
    Friend WithEvents GrpIncomeTaxDetails As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DctTo As DateControl
    Friend WithEvents DctFrom As DateControl
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtShortName As System.Windows.Forms.TextBox
    Friend WithEvents CurLowerLimit As CurrencyBox
    Friend WithEvents CurUpperLimit As CurrencyBox
    Friend WithEvents CurFlatFee As CurrencyBox
    Friend WithEvents ChkNoUpperLimit As System.Windows.Forms.CheckBox
    Friend WithEvents DclRate As DecimalTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtScheduleName As System.Windows.Forms.TextBox
    Friend WithEvents TxtAllowanceAmount As CurrencyBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LnkNewSchedule As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnCancelSchedule As System.Windows.Forms.Button
    Friend WithEvents BtnAddSchedule As System.Windows.Forms.Button
End Class
