<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddAccount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddAccount))
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblHeading = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtAccountType = New System.Windows.Forms.TextBox
        Me.lnkParentAccClear = New System.Windows.Forms.LinkLabel
        Me.lnkParentAccBrowse = New System.Windows.Forms.LinkLabel
        Me.lnkRolloverAccClear = New System.Windows.Forms.LinkLabel
        Me.lnkRolloverAccBrowse = New System.Windows.Forms.LinkLabel
        Me.txtRollOverAccount = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtAccountName = New System.Windows.Forms.TextBox
        Me.txtAccountNumber = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtParentAccNumber = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.pnlTaxSchedule = New System.Windows.Forms.Panel
        Me.txtAsset = New System.Windows.Forms.TextBox
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkNotesClear = New System.Windows.Forms.LinkLabel
        Me.lnkNotesBrowse = New System.Windows.Forms.LinkLabel
        Me.lnkAssetClear = New System.Windows.Forms.LinkLabel
        Me.Label8 = New System.Windows.Forms.Label
        Me.lnkAssetBrowse = New System.Windows.Forms.LinkLabel
        Me.lblTaxSchedule = New System.Windows.Forms.Label
        Me.LblDeductionRate = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.DclDeductionRate = New DecimalTextBox
        Me.bclBusinessCard = New BusinessCardLine
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(361, 14)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        '
        'lblHeading
        '
        Me.lblHeading.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(16, 32)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(392, 23)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Add New Account"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox4.Controls.Add(Me.txtAccountType)
        Me.GroupBox4.Controls.Add(Me.lnkParentAccClear)
        Me.GroupBox4.Controls.Add(Me.lnkParentAccBrowse)
        Me.GroupBox4.Controls.Add(Me.lnkRolloverAccClear)
        Me.GroupBox4.Controls.Add(Me.lnkRolloverAccBrowse)
        Me.GroupBox4.Controls.Add(Me.txtRollOverAccount)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtAccountName)
        Me.GroupBox4.Controls.Add(Me.txtAccountNumber)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtParentAccNumber)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 62)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(461, 136)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'txtAccountType
        '
        Me.txtAccountType.Location = New System.Drawing.Point(147, 83)
        Me.txtAccountType.Name = "txtAccountType"
        Me.txtAccountType.ReadOnly = True
        Me.txtAccountType.Size = New System.Drawing.Size(198, 20)
        Me.txtAccountType.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtAccountType, "This is the type of the account. It can be asset, liability, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equity, income or expe" & _
                "nse ")
        '
        'lnkParentAccClear
        '
        Me.lnkParentAccClear.AutoSize = True
        Me.lnkParentAccClear.Location = New System.Drawing.Point(408, 64)
        Me.lnkParentAccClear.Name = "lnkParentAccClear"
        Me.lnkParentAccClear.Size = New System.Drawing.Size(31, 13)
        Me.lnkParentAccClear.TabIndex = 4
        Me.lnkParentAccClear.TabStop = True
        Me.lnkParentAccClear.Text = "Clear"
        '
        'lnkParentAccBrowse
        '
        Me.lnkParentAccBrowse.AutoSize = True
        Me.lnkParentAccBrowse.Location = New System.Drawing.Point(353, 64)
        Me.lnkParentAccBrowse.Name = "lnkParentAccBrowse"
        Me.lnkParentAccBrowse.Size = New System.Drawing.Size(42, 13)
        Me.lnkParentAccBrowse.TabIndex = 3
        Me.lnkParentAccBrowse.TabStop = True
        Me.lnkParentAccBrowse.Text = "Browse"
        '
        'lnkRolloverAccClear
        '
        Me.lnkRolloverAccClear.AutoSize = True
        Me.lnkRolloverAccClear.Location = New System.Drawing.Point(408, 112)
        Me.lnkRolloverAccClear.Name = "lnkRolloverAccClear"
        Me.lnkRolloverAccClear.Size = New System.Drawing.Size(31, 13)
        Me.lnkRolloverAccClear.TabIndex = 8
        Me.lnkRolloverAccClear.TabStop = True
        Me.lnkRolloverAccClear.Text = "Clear"
        '
        'lnkRolloverAccBrowse
        '
        Me.lnkRolloverAccBrowse.AutoSize = True
        Me.lnkRolloverAccBrowse.Location = New System.Drawing.Point(353, 112)
        Me.lnkRolloverAccBrowse.Name = "lnkRolloverAccBrowse"
        Me.lnkRolloverAccBrowse.Size = New System.Drawing.Size(42, 13)
        Me.lnkRolloverAccBrowse.TabIndex = 7
        Me.lnkRolloverAccBrowse.TabStop = True
        Me.lnkRolloverAccBrowse.Text = "Browse"
        '
        'txtRollOverAccount
        '
        Me.txtRollOverAccount.Location = New System.Drawing.Point(147, 108)
        Me.txtRollOverAccount.Name = "txtRollOverAccount"
        Me.txtRollOverAccount.ReadOnly = True
        Me.txtRollOverAccount.Size = New System.Drawing.Size(198, 20)
        Me.txtRollOverAccount.TabIndex = 6
        Me.txtRollOverAccount.Text = "-- None --"
        Me.ToolTip1.SetToolTip(Me.txtRollOverAccount, "This field shows the number of the account which this account " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will roll to during the end of fin" & _
                "ancial period rollover." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 23)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Roll Over Account:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountName
        '
        Me.txtAccountName.Location = New System.Drawing.Point(147, 35)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(198, 20)
        Me.txtAccountName.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtAccountName, "This is the name of this account. Account names should be unique so that they are " & _
                "easier to identify in printed reports")
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Location = New System.Drawing.Point(147, 11)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(198, 20)
        Me.txtAccountNumber.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtAccountNumber, "This is the unique number of this account")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 23)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Account Name:  *"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 23)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Account Number:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 23)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Account Type:  *"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 23)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Parent Account:  *"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtParentAccNumber
        '
        Me.txtParentAccNumber.Location = New System.Drawing.Point(147, 59)
        Me.txtParentAccNumber.Name = "txtParentAccNumber"
        Me.txtParentAccNumber.ReadOnly = True
        Me.txtParentAccNumber.Size = New System.Drawing.Size(198, 20)
        Me.txtParentAccNumber.TabIndex = 2
        Me.txtParentAccNumber.Text = "-- None --"
        Me.ToolTip1.SetToolTip(Me.txtParentAccNumber, "This is the number of the summary parent account of this account. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note that top level acc" & _
                "ounts do not have parent accounts.")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 23)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Business Card:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblHeading)
        Me.GroupBox1.Location = New System.Drawing.Point(7, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(461, 70)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 394)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(462, 47)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(273, 14)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save changes")
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.pnlTaxSchedule)
        Me.GroupBox5.Controls.Add(Me.txtAsset)
        Me.GroupBox5.Controls.Add(Me.txtNotes)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.lnkNotesClear)
        Me.GroupBox5.Controls.Add(Me.lnkNotesBrowse)
        Me.GroupBox5.Controls.Add(Me.DclDeductionRate)
        Me.GroupBox5.Controls.Add(Me.lnkAssetClear)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.lnkAssetBrowse)
        Me.GroupBox5.Controls.Add(Me.bclBusinessCard)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.lblTaxSchedule)
        Me.GroupBox5.Controls.Add(Me.LblDeductionRate)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 199)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(461, 193)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'pnlTaxSchedule
        '
        Me.pnlTaxSchedule.AutoScroll = True
        Me.pnlTaxSchedule.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTaxSchedule.Location = New System.Drawing.Point(145, 64)
        Me.pnlTaxSchedule.Name = "pnlTaxSchedule"
        Me.pnlTaxSchedule.Size = New System.Drawing.Size(200, 71)
        Me.pnlTaxSchedule.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.pnlTaxSchedule, "This list shows possible income taxes which may be applied." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please tick those that apply to th" & _
                "is account.")
        '
        'txtAsset
        '
        Me.txtAsset.Location = New System.Drawing.Point(145, 39)
        Me.txtAsset.Name = "txtAsset"
        Me.txtAsset.ReadOnly = True
        Me.txtAsset.Size = New System.Drawing.Size(200, 20)
        Me.txtAsset.TabIndex = 1
        Me.txtAsset.Text = "-- None --"
        Me.ToolTip1.SetToolTip(Me.txtAsset, "This is the asset associated with this account")
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(145, 165)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.Size = New System.Drawing.Size(200, 20)
        Me.txtNotes.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtNotes, "This field shows the account notes associated with this account")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 23)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Notes:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkNotesClear
        '
        Me.lnkNotesClear.AutoSize = True
        Me.lnkNotesClear.Location = New System.Drawing.Point(409, 172)
        Me.lnkNotesClear.Name = "lnkNotesClear"
        Me.lnkNotesClear.Size = New System.Drawing.Size(31, 13)
        Me.lnkNotesClear.TabIndex = 7
        Me.lnkNotesClear.TabStop = True
        Me.lnkNotesClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.lnkNotesClear, "Click here to clear the selection for account notes")
        '
        'lnkNotesBrowse
        '
        Me.lnkNotesBrowse.AutoSize = True
        Me.lnkNotesBrowse.Location = New System.Drawing.Point(353, 172)
        Me.lnkNotesBrowse.Name = "lnkNotesBrowse"
        Me.lnkNotesBrowse.Size = New System.Drawing.Size(42, 13)
        Me.lnkNotesBrowse.TabIndex = 6
        Me.lnkNotesBrowse.TabStop = True
        Me.lnkNotesBrowse.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.lnkNotesBrowse, "Click here to browse the available list of account notes")
        '
        'lnkAssetClear
        '
        Me.lnkAssetClear.AutoSize = True
        Me.lnkAssetClear.Location = New System.Drawing.Point(409, 46)
        Me.lnkAssetClear.Name = "lnkAssetClear"
        Me.lnkAssetClear.Size = New System.Drawing.Size(31, 13)
        Me.lnkAssetClear.TabIndex = 3
        Me.lnkAssetClear.TabStop = True
        Me.lnkAssetClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.lnkAssetClear, "Click here to clear the selection")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(152, 23)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Asset:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkAssetBrowse
        '
        Me.lnkAssetBrowse.AutoSize = True
        Me.lnkAssetBrowse.Location = New System.Drawing.Point(353, 46)
        Me.lnkAssetBrowse.Name = "lnkAssetBrowse"
        Me.lnkAssetBrowse.Size = New System.Drawing.Size(42, 13)
        Me.lnkAssetBrowse.TabIndex = 2
        Me.lnkAssetBrowse.TabStop = True
        Me.lnkAssetBrowse.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.lnkAssetBrowse, "Click here to browse assets")
        '
        'lblTaxSchedule
        '
        Me.lblTaxSchedule.Location = New System.Drawing.Point(6, 63)
        Me.lblTaxSchedule.Name = "lblTaxSchedule"
        Me.lblTaxSchedule.Size = New System.Drawing.Size(144, 23)
        Me.lblTaxSchedule.TabIndex = 57
        Me.lblTaxSchedule.Text = "Tax Schedule:"
        Me.lblTaxSchedule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTaxSchedule.Visible = False
        '
        'LblDeductionRate
        '
        Me.LblDeductionRate.Location = New System.Drawing.Point(6, 138)
        Me.LblDeductionRate.Name = "LblDeductionRate"
        Me.LblDeductionRate.Size = New System.Drawing.Size(130, 23)
        Me.LblDeductionRate.TabIndex = 52
        Me.LblDeductionRate.Text = "Deduction Rate (%):"
        Me.LblDeductionRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblDeductionRate.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'DclDeductionRate
        '
        Me.DclDeductionRate.DecimalPlaces = 2
        Me.DclDeductionRate.EnforceDecimalPlaces = False
        Me.DclDeductionRate.Location = New System.Drawing.Point(145, 140)
        Me.DclDeductionRate.Name = "DclDeductionRate"
        Me.DclDeductionRate.Size = New System.Drawing.Size(200, 20)
        Me.DclDeductionRate.TabIndex = 53
        Me.DclDeductionRate.Text = "0.00"
        Me.DclDeductionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.DclDeductionRate, "This area shows the deductability for expense accounts." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For example, if the expenses recorded" & _
                " into this account are" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "100% tax deductible then please enter 100.00 int" & _
                "o this field.")
        Me.DclDeductionRate.Visible = False
        '
        'bclBusinessCard
        '
        Me.bclBusinessCard.Card = Nothing
        Me.bclBusinessCard.Location = New System.Drawing.Point(145, 14)
        Me.bclBusinessCard.Name = "bclBusinessCard"
        Me.bclBusinessCard.Size = New System.Drawing.Size(310, 24)
        Me.bclBusinessCard.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.bclBusinessCard, "This area shows the person or business associated with this account")
        '
        'FrmAddAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(475, 445)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmAddAccount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Account"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents bclBusinessCard As BusinessCardLine
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtParentAccNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lnkRolloverAccClear As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRolloverAccBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents txtRollOverAccount As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAsset As System.Windows.Forms.TextBox
    Friend WithEvents lnkAssetClear As System.Windows.Forms.LinkLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lnkAssetBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkParentAccClear As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkParentAccBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAccountType As System.Windows.Forms.TextBox
    Friend WithEvents DclDeductionRate As DecimalTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkNotesClear As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotesBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents LblDeductionRate As System.Windows.Forms.Label
    Friend WithEvents lblTaxSchedule As System.Windows.Forms.Label
    Friend WithEvents pnlTaxSchedule As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
End Class
