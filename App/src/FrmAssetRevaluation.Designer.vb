<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAssetRevaluation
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAssetRevaluation))
        Me.btnExit = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.lblForeignValue = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblCurrencyCode = New System.Windows.Forms.Label
        Me.LblInfoCurrency = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.CtxValue = New CurrencyBox
        Me.DcSelectedDate = New DateControl
        Me.Label9 = New System.Windows.Forms.Label
        Me.MctSelectedDates = New System.Windows.Forms.MonthCalendar
        Me.BclRevaluedBy = New BusinessCardLine
        Me.Label8 = New System.Windows.Forms.Label
        Me.AtcAttachments = New AttachmentsControl
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtShortName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAssetID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAssetClass = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblStar = New System.Windows.Forms.Label
        Me.LblInfo = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LnkRevalueAll = New System.Windows.Forms.LinkLabel
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnRemove = New System.Windows.Forms.Button
        Me.BtnAddNew = New System.Windows.Forms.Button
        Me.TrvValuation = New System.Windows.Forms.TreeView
        Me.grpMain.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(611, 14)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(271, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Asset Revaluation Table"
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.lblForeignValue)
        Me.grpMain.Controls.Add(Me.Label12)
        Me.grpMain.Controls.Add(Me.lblCurrencyCode)
        Me.grpMain.Controls.Add(Me.LblInfoCurrency)
        Me.grpMain.Controls.Add(Me.Label11)
        Me.grpMain.Controls.Add(Me.PictureBox15)
        Me.grpMain.Controls.Add(Me.CtxValue)
        Me.grpMain.Controls.Add(Me.DcSelectedDate)
        Me.grpMain.Controls.Add(Me.Label9)
        Me.grpMain.Controls.Add(Me.MctSelectedDates)
        Me.grpMain.Controls.Add(Me.BclRevaluedBy)
        Me.grpMain.Controls.Add(Me.Label8)
        Me.grpMain.Controls.Add(Me.AtcAttachments)
        Me.grpMain.Controls.Add(Me.Label7)
        Me.grpMain.Controls.Add(Me.Label6)
        Me.grpMain.Controls.Add(Me.txtShortName)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.grpMain.Controls.Add(Me.txtAssetID)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Controls.Add(Me.txtAssetClass)
        Me.grpMain.Controls.Add(Me.Label4)
        Me.grpMain.Controls.Add(Me.Label5)
        Me.grpMain.Location = New System.Drawing.Point(8, 66)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(425, 466)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        Me.grpMain.Text = "Manage Valuation"
        '
        'lblForeignValue
        '
        Me.lblForeignValue.Location = New System.Drawing.Point(97, 288)
        Me.lblForeignValue.Name = "lblForeignValue"
        Me.lblForeignValue.Size = New System.Drawing.Size(178, 17)
        Me.lblForeignValue.TabIndex = 28
        Me.lblForeignValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblForeignValue.UseCompatibleTextRendering = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(7, 283)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 23)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Foreign Value:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrencyCode
        '
        Me.lblCurrencyCode.Location = New System.Drawing.Point(276, 312)
        Me.lblCurrencyCode.Name = "lblCurrencyCode"
        Me.lblCurrencyCode.Size = New System.Drawing.Size(84, 17)
        Me.lblCurrencyCode.TabIndex = 25
        Me.lblCurrencyCode.UseCompatibleTextRendering = True
        '
        'LblInfoCurrency
        '
        Me.LblInfoCurrency.Location = New System.Drawing.Point(275, 191)
        Me.LblInfoCurrency.Name = "LblInfoCurrency"
        Me.LblInfoCurrency.Size = New System.Drawing.Size(133, 61)
        Me.LblInfoCurrency.TabIndex = 24
        Me.LblInfoCurrency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(275, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 49)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Selecting a date will display the market value in the value field."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(278, 98)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(43, 41)
        Me.PictureBox15.TabIndex = 21
        Me.PictureBox15.TabStop = False
        '
        'CtxValue
        '
        Me.CtxValue.DecimalPlaces = 2
        Me.CtxValue.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CtxValue.EnforceDecimalPlaces = False
        Me.CtxValue.Location = New System.Drawing.Point(97, 309)
        Me.CtxValue.Name = "CtxValue"
        Me.CtxValue.Size = New System.Drawing.Size(178, 21)
        Me.CtxValue.TabIndex = 5
        Me.CtxValue.Text = "$ 0.00"
        Me.CtxValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DcSelectedDate
        '
        Me.DcSelectedDate.DateValue = New Date(CType(0, Long))
        Me.DcSelectedDate.Location = New System.Drawing.Point(97, 261)
        Me.DcSelectedDate.Name = "DcSelectedDate"
        Me.DcSelectedDate.ReadOnly = False
        Me.DcSelectedDate.SeparatorCharacter = "/"
        Me.DcSelectedDate.Size = New System.Drawing.Size(117, 24)
        Me.DcSelectedDate.TabIndex = 4
        Me.DcSelectedDate.ToolTipText = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 256)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 23)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Selected Date:  *"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MctSelectedDates
        '
        Me.MctSelectedDates.AllowDrop = True
        Me.MctSelectedDates.Location = New System.Drawing.Point(97, 97)
        Me.MctSelectedDates.MaxSelectionCount = 1
        Me.MctSelectedDates.Name = "MctSelectedDates"
        Me.MctSelectedDates.TabIndex = 3
        '
        'BclRevaluedBy
        '
        Me.BclRevaluedBy.Card = Nothing
        Me.BclRevaluedBy.Location = New System.Drawing.Point(97, 426)
        Me.BclRevaluedBy.Name = "BclRevaluedBy"
        Me.BclRevaluedBy.Size = New System.Drawing.Size(288, 24)
        Me.BclRevaluedBy.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 421)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 23)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Revalued By:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AtcAttachments
        '
        Me.AtcAttachments.Location = New System.Drawing.Point(97, 332)
        Me.AtcAttachments.Name = "AtcAttachments"
        Me.AtcAttachments.Size = New System.Drawing.Size(299, 88)
        Me.AtcAttachments.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 329)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 23)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Attachments:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 306)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Value:  *"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShortName
        '
        Me.txtShortName.Location = New System.Drawing.Point(97, 74)
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.ReadOnly = True
        Me.txtShortName.Size = New System.Drawing.Size(178, 21)
        Me.txtShortName.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ShortName:  *"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAssetID
        '
        Me.txtAssetID.Location = New System.Drawing.Point(97, 51)
        Me.txtAssetID.Name = "txtAssetID"
        Me.txtAssetID.ReadOnly = True
        Me.txtAssetID.Size = New System.Drawing.Size(178, 21)
        Me.txtAssetID.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Asset ID:  *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAssetClass
        '
        Me.txtAssetClass.Location = New System.Drawing.Point(97, 28)
        Me.txtAssetClass.Name = "txtAssetClass"
        Me.txtAssetClass.ReadOnly = True
        Me.txtAssetClass.Size = New System.Drawing.Size(178, 21)
        Me.txtAssetClass.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 23)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Asset Class:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 23)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Date:  *"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCancel
        '
        Me.BtnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Location = New System.Drawing.Point(180, 395)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 25)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "       Cancel"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Visible = False
        '
        'BtnAdd
        '
        Me.BtnAdd.Image = Global.My.Resources.Resources.Symbol_Check
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(56, 395)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(80, 25)
        Me.BtnAdd.TabIndex = 1
        Me.BtnAdd.Text = "       Add"
        Me.BtnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.LblStar)
        Me.GroupBox1.Controls.Add(Me.LblInfo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(723, 70)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'LblStar
        '
        Me.LblStar.AutoSize = True
        Me.LblStar.Location = New System.Drawing.Point(285, 16)
        Me.LblStar.Name = "LblStar"
        Me.LblStar.Size = New System.Drawing.Size(0, 13)
        Me.LblStar.TabIndex = 29
        Me.LblStar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblInfo
        '
        Me.LblInfo.Location = New System.Drawing.Point(297, 15)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(415, 51)
        Me.LblInfo.TabIndex = 10
        Me.LblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LnkRevalueAll)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 538)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(723, 45)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'LnkRevalueAll
        '
        Me.LnkRevalueAll.AutoSize = True
        Me.LnkRevalueAll.Location = New System.Drawing.Point(7, 22)
        Me.LnkRevalueAll.Name = "LnkRevalueAll"
        Me.LnkRevalueAll.Size = New System.Drawing.Size(139, 13)
        Me.LnkRevalueAll.TabIndex = 3
        Me.LnkRevalueAll.TabStop = True
        Me.LnkRevalueAll.Text = "Revalue All Financial Assets"
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(487, 14)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnCancel)
        Me.GroupBox3.Controls.Add(Me.BtnRemove)
        Me.GroupBox3.Controls.Add(Me.BtnAdd)
        Me.GroupBox3.Controls.Add(Me.BtnAddNew)
        Me.GroupBox3.Controls.Add(Me.TrvValuation)
        Me.GroupBox3.Location = New System.Drawing.Point(439, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(292, 466)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Select Asset"
        '
        'BtnRemove
        '
        Me.BtnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.BtnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRemove.Location = New System.Drawing.Point(180, 426)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(80, 25)
        Me.BtnRemove.TabIndex = 4
        Me.BtnRemove.Text = "       Remove"
        Me.BtnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnAddNew
        '
        Me.BtnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.BtnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAddNew.Location = New System.Drawing.Point(56, 426)
        Me.BtnAddNew.Name = "BtnAddNew"
        Me.BtnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.BtnAddNew.TabIndex = 3
        Me.BtnAddNew.Text = "       Add New"
        Me.BtnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrvValuation
        '
        Me.TrvValuation.Location = New System.Drawing.Point(10, 19)
        Me.TrvValuation.Name = "TrvValuation"
        Me.TrvValuation.Size = New System.Drawing.Size(276, 365)
        Me.TrvValuation.TabIndex = 0
        '
        'FrmAssetRevaluation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 585)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAssetRevaluation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asset Revaluation Table"
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtShortName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAssetID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAssetClass As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CtxValue As CurrencyBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BclRevaluedBy As BusinessCardLine
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AtcAttachments As AttachmentsControl
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents TrvValuation As System.Windows.Forms.TreeView
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents BtnAddNew As System.Windows.Forms.Button
    Friend WithEvents MctSelectedDates As System.Windows.Forms.MonthCalendar
    Friend WithEvents DcSelectedDate As DateControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LnkRevalueAll As System.Windows.Forms.LinkLabel
    Friend WithEvents LblInfoCurrency As System.Windows.Forms.Label
    Friend WithEvents lblCurrencyCode As System.Windows.Forms.Label
    Friend WithEvents lblForeignValue As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents LblStar As System.Windows.Forms.Label

End Class
