<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReportTool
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReportTool))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tbcReports = New System.Windows.Forms.TabControl()
        Me.tbpSelectEntities = New System.Windows.Forms.TabPage()
        Me.grpSelect = New System.Windows.Forms.GroupBox()
        Me.chkKeepIncludedSorted = New System.Windows.Forms.CheckBox()
        Me.chkKeepAvailableSorted = New System.Windows.Forms.CheckBox()
        Me.lstIncluded = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnExcludeAll = New System.Windows.Forms.Button()
        Me.btnExclude = New System.Windows.Forms.Button()
        Me.btnIncludeAll = New System.Windows.Forms.Button()
        Me.btnInclude = New System.Windows.Forms.Button()
        Me.lstAvailable = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbpOptions = New System.Windows.Forms.TabPage()
        Me.GrpDefaults = New System.Windows.Forms.GroupBox()
        Me.TxtFileDestination = New System.Windows.Forms.TextBox()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.ChkExportFiles = New System.Windows.Forms.CheckBox()
        Me.ChkViewScreen = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ChkIncludeNotes = New System.Windows.Forms.CheckBox()
        Me.ChkIncludeCash = New System.Windows.Forms.CheckBox()
        Me.chkHideAccountNumber = New System.Windows.Forms.CheckBox()
        Me.DctDateAsAt = New DateControl()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DctDateTo = New DateControl()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DctDateFrom = New DateControl()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnSaveDefaults = New System.Windows.Forms.Button()
        Me.btnLoadDefaults = New System.Windows.Forms.Button()
        Me.tbpFinancial = New System.Windows.Forms.TabPage()
        Me.BtnUnSelectAllFinancialtReports = New System.Windows.Forms.Button()
        Me.btnSelectAllFinancial = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlFinancial = New System.Windows.Forms.Panel()
        Me.tbpAssets = New System.Windows.Forms.TabPage()
        Me.BtnUnSelectAllAssetReports = New System.Windows.Forms.Button()
        Me.BtnSelectAllAssetReports = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlAssetReports = New System.Windows.Forms.Panel()
        Me.tbpInvestors = New System.Windows.Forms.TabPage()
        Me.BtnInvestorUnselect = New System.Windows.Forms.Button()
        Me.BtnInvestorSelect = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlInvestorReports = New System.Windows.Forms.Panel()
        Me.tbpTransactions = New System.Windows.Forms.TabPage()
        Me.PnlTransactionReports = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnGenerateReports = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.fbdExport = New System.Windows.Forms.FolderBrowserDialog()
        Me.DlgSaveSettings = New System.Windows.Forms.SaveFileDialog()
        Me.DlgOpenSettings = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tbcReports.SuspendLayout()
        Me.tbpSelectEntities.SuspendLayout()
        Me.grpSelect.SuspendLayout()
        Me.tbpOptions.SuspendLayout()
        Me.GrpDefaults.SuspendLayout()
        Me.tbpFinancial.SuspendLayout()
        Me.tbpAssets.SuspendLayout()
        Me.tbpInvestors.SuspendLayout()
        Me.tbpTransactions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 19)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Report Tool"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbcReports)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 519)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'tbcReports
        '
        Me.tbcReports.Controls.Add(Me.tbpSelectEntities)
        Me.tbcReports.Controls.Add(Me.tbpOptions)
        Me.tbcReports.Controls.Add(Me.tbpFinancial)
        Me.tbcReports.Controls.Add(Me.tbpAssets)
        Me.tbcReports.Controls.Add(Me.tbpInvestors)
        Me.tbcReports.Controls.Add(Me.tbpTransactions)
        Me.tbcReports.Location = New System.Drawing.Point(6, 19)
        Me.tbcReports.Name = "tbcReports"
        Me.tbcReports.SelectedIndex = 0
        Me.tbcReports.Size = New System.Drawing.Size(988, 494)
        Me.tbcReports.TabIndex = 0
        '
        'tbpSelectEntities
        '
        Me.tbpSelectEntities.BackColor = System.Drawing.SystemColors.Control
        Me.tbpSelectEntities.Controls.Add(Me.grpSelect)
        Me.tbpSelectEntities.Location = New System.Drawing.Point(4, 22)
        Me.tbpSelectEntities.Name = "tbpSelectEntities"
        Me.tbpSelectEntities.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSelectEntities.Size = New System.Drawing.Size(980, 468)
        Me.tbpSelectEntities.TabIndex = 0
        Me.tbpSelectEntities.Text = "Select Entities"
        '
        'grpSelect
        '
        Me.grpSelect.Controls.Add(Me.chkKeepIncludedSorted)
        Me.grpSelect.Controls.Add(Me.chkKeepAvailableSorted)
        Me.grpSelect.Controls.Add(Me.lstIncluded)
        Me.grpSelect.Controls.Add(Me.Label3)
        Me.grpSelect.Controls.Add(Me.BtnExcludeAll)
        Me.grpSelect.Controls.Add(Me.btnExclude)
        Me.grpSelect.Controls.Add(Me.btnIncludeAll)
        Me.grpSelect.Controls.Add(Me.btnInclude)
        Me.grpSelect.Controls.Add(Me.lstAvailable)
        Me.grpSelect.Controls.Add(Me.Label2)
        Me.grpSelect.Controls.Add(Me.Label1)
        Me.grpSelect.Location = New System.Drawing.Point(6, 6)
        Me.grpSelect.Name = "grpSelect"
        Me.grpSelect.Size = New System.Drawing.Size(968, 456)
        Me.grpSelect.TabIndex = 0
        Me.grpSelect.TabStop = False
        '
        'chkKeepIncludedSorted
        '
        Me.chkKeepIncludedSorted.AutoSize = True
        Me.chkKeepIncludedSorted.Location = New System.Drawing.Point(589, 359)
        Me.chkKeepIncludedSorted.Name = "chkKeepIncludedSorted"
        Me.chkKeepIncludedSorted.Size = New System.Drawing.Size(188, 17)
        Me.chkKeepIncludedSorted.TabIndex = 7
        Me.chkKeepIncludedSorted.Text = "Keep this list alphabetically sorted"
        Me.chkKeepIncludedSorted.UseVisualStyleBackColor = True
        '
        'chkKeepAvailableSorted
        '
        Me.chkKeepAvailableSorted.AutoSize = True
        Me.chkKeepAvailableSorted.Location = New System.Drawing.Point(81, 359)
        Me.chkKeepAvailableSorted.Name = "chkKeepAvailableSorted"
        Me.chkKeepAvailableSorted.Size = New System.Drawing.Size(188, 17)
        Me.chkKeepAvailableSorted.TabIndex = 6
        Me.chkKeepAvailableSorted.Text = "Keep this list alphabetically sorted"
        Me.chkKeepAvailableSorted.UseVisualStyleBackColor = True
        '
        'lstIncluded
        '
        Me.lstIncluded.FormattingEnabled = True
        Me.lstIncluded.Location = New System.Drawing.Point(589, 76)
        Me.lstIncluded.Name = "lstIncluded"
        Me.lstIncluded.Size = New System.Drawing.Size(295, 277)
        Me.lstIncluded.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(586, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Entities to be included in reporting"
        '
        'BtnExcludeAll
        '
        Me.BtnExcludeAll.Image = Global.My.Resources.Resources.Collapse_Left
        Me.BtnExcludeAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnExcludeAll.Location = New System.Drawing.Point(432, 267)
        Me.BtnExcludeAll.Name = "BtnExcludeAll"
        Me.BtnExcludeAll.Size = New System.Drawing.Size(112, 23)
        Me.BtnExcludeAll.TabIndex = 4
        Me.BtnExcludeAll.Text = " Exclude All"
        Me.BtnExcludeAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnExcludeAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnExcludeAll.UseVisualStyleBackColor = True
        '
        'btnExclude
        '
        Me.btnExclude.Image = Global.My.Resources.Resources.Collapse_Left1
        Me.btnExclude.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExclude.Location = New System.Drawing.Point(432, 220)
        Me.btnExclude.Name = "btnExclude"
        Me.btnExclude.Size = New System.Drawing.Size(112, 23)
        Me.btnExclude.TabIndex = 3
        Me.btnExclude.Text = "Exclude"
        Me.btnExclude.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExclude.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExclude.UseVisualStyleBackColor = True
        '
        'btnIncludeAll
        '
        Me.btnIncludeAll.Image = Global.My.Resources.Resources.Collapse_Right
        Me.btnIncludeAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIncludeAll.Location = New System.Drawing.Point(432, 173)
        Me.btnIncludeAll.Name = "btnIncludeAll"
        Me.btnIncludeAll.Size = New System.Drawing.Size(112, 23)
        Me.btnIncludeAll.TabIndex = 2
        Me.btnIncludeAll.Text = "Include All"
        Me.btnIncludeAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIncludeAll.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnIncludeAll.UseVisualStyleBackColor = True
        '
        'btnInclude
        '
        Me.btnInclude.Image = Global.My.Resources.Resources.Collapse_Right1
        Me.btnInclude.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInclude.Location = New System.Drawing.Point(432, 126)
        Me.btnInclude.Name = "btnInclude"
        Me.btnInclude.Size = New System.Drawing.Size(112, 23)
        Me.btnInclude.TabIndex = 1
        Me.btnInclude.Text = "Include"
        Me.btnInclude.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInclude.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnInclude.UseVisualStyleBackColor = True
        '
        'lstAvailable
        '
        Me.lstAvailable.FormattingEnabled = True
        Me.lstAvailable.Location = New System.Drawing.Point(81, 76)
        Me.lstAvailable.Name = "lstAvailable"
        Me.lstAvailable.Size = New System.Drawing.Size(295, 277)
        Me.lstAvailable.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(78, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Entities currently on the system:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please select the entities you would like to report on"
        '
        'tbpOptions
        '
        Me.tbpOptions.BackColor = System.Drawing.SystemColors.Control
        Me.tbpOptions.Controls.Add(Me.GrpDefaults)
        Me.tbpOptions.Controls.Add(Me.btnSaveDefaults)
        Me.tbpOptions.Controls.Add(Me.btnLoadDefaults)
        Me.tbpOptions.Location = New System.Drawing.Point(4, 22)
        Me.tbpOptions.Name = "tbpOptions"
        Me.tbpOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpOptions.Size = New System.Drawing.Size(980, 468)
        Me.tbpOptions.TabIndex = 1
        Me.tbpOptions.Text = "Default Options"
        '
        'GrpDefaults
        '
        Me.GrpDefaults.Controls.Add(Me.TxtFileDestination)
        Me.GrpDefaults.Controls.Add(Me.BtnBrowse)
        Me.GrpDefaults.Controls.Add(Me.ChkExportFiles)
        Me.GrpDefaults.Controls.Add(Me.ChkViewScreen)
        Me.GrpDefaults.Controls.Add(Me.Label8)
        Me.GrpDefaults.Controls.Add(Me.Label9)
        Me.GrpDefaults.Controls.Add(Me.ChkIncludeNotes)
        Me.GrpDefaults.Controls.Add(Me.ChkIncludeCash)
        Me.GrpDefaults.Controls.Add(Me.chkHideAccountNumber)
        Me.GrpDefaults.Controls.Add(Me.DctDateAsAt)
        Me.GrpDefaults.Controls.Add(Me.Label10)
        Me.GrpDefaults.Controls.Add(Me.Label11)
        Me.GrpDefaults.Controls.Add(Me.DctDateTo)
        Me.GrpDefaults.Controls.Add(Me.Label12)
        Me.GrpDefaults.Controls.Add(Me.DctDateFrom)
        Me.GrpDefaults.Controls.Add(Me.Label13)
        Me.GrpDefaults.Controls.Add(Me.Label14)
        Me.GrpDefaults.Location = New System.Drawing.Point(12, 6)
        Me.GrpDefaults.Name = "GrpDefaults"
        Me.GrpDefaults.Size = New System.Drawing.Size(950, 415)
        Me.GrpDefaults.TabIndex = 4
        Me.GrpDefaults.TabStop = False
        '
        'TxtFileDestination
        '
        Me.TxtFileDestination.Location = New System.Drawing.Point(452, 299)
        Me.TxtFileDestination.Name = "TxtFileDestination"
        Me.TxtFileDestination.ReadOnly = True
        Me.TxtFileDestination.Size = New System.Drawing.Size(342, 21)
        Me.TxtFileDestination.TabIndex = 33
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Image = Global.My.Resources.Resources.Folder_1
        Me.BtnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBrowse.Location = New System.Drawing.Point(800, 297)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.BtnBrowse.TabIndex = 8
        Me.BtnBrowse.Text = "       Browse"
        Me.BtnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'ChkExportFiles
        '
        Me.ChkExportFiles.AutoSize = True
        Me.ChkExportFiles.Location = New System.Drawing.Point(286, 302)
        Me.ChkExportFiles.Name = "ChkExportFiles"
        Me.ChkExportFiles.Size = New System.Drawing.Size(168, 17)
        Me.ChkExportFiles.TabIndex = 7
        Me.ChkExportFiles.Text = "Export to File(s), Destination:"
        Me.ChkExportFiles.UseVisualStyleBackColor = True
        '
        'ChkViewScreen
        '
        Me.ChkViewScreen.AutoSize = True
        Me.ChkViewScreen.Checked = True
        Me.ChkViewScreen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkViewScreen.Location = New System.Drawing.Point(286, 279)
        Me.ChkViewScreen.Name = "ChkViewScreen"
        Me.ChkViewScreen.Size = New System.Drawing.Size(99, 17)
        Me.ChkViewScreen.TabIndex = 6
        Me.ChkViewScreen.Text = "View on Screen"
        Me.ChkViewScreen.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 270)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Report Display Options:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 248)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Report Options:"
        '
        'ChkIncludeNotes
        '
        Me.ChkIncludeNotes.AutoSize = True
        Me.ChkIncludeNotes.Location = New System.Drawing.Point(286, 205)
        Me.ChkIncludeNotes.Name = "ChkIncludeNotes"
        Me.ChkIncludeNotes.Size = New System.Drawing.Size(296, 17)
        Me.ChkIncludeNotes.TabIndex = 5
        Me.ChkIncludeNotes.Text = "Include Notes to Accounts Report with Financial Reports"
        Me.ChkIncludeNotes.UseVisualStyleBackColor = True
        '
        'ChkIncludeCash
        '
        Me.ChkIncludeCash.AutoSize = True
        Me.ChkIncludeCash.Location = New System.Drawing.Point(286, 182)
        Me.ChkIncludeCash.Name = "ChkIncludeCash"
        Me.ChkIncludeCash.Size = New System.Drawing.Size(276, 17)
        Me.ChkIncludeCash.TabIndex = 4
        Me.ChkIncludeCash.Text = "Include Cash with Financial Assets on Asset Reports"
        Me.ChkIncludeCash.UseVisualStyleBackColor = True
        '
        'chkHideAccountNumber
        '
        Me.chkHideAccountNumber.AutoSize = True
        Me.chkHideAccountNumber.Location = New System.Drawing.Point(286, 159)
        Me.chkHideAccountNumber.Name = "chkHideAccountNumber"
        Me.chkHideAccountNumber.Size = New System.Drawing.Size(134, 17)
        Me.chkHideAccountNumber.TabIndex = 3
        Me.chkHideAccountNumber.Text = "Hide Account Numbers"
        Me.chkHideAccountNumber.UseVisualStyleBackColor = True
        '
        'DctDateAsAt
        '
        Me.DctDateAsAt.DateValue = New Date(0)
        Me.DctDateAsAt.Location = New System.Drawing.Point(111, 121)
        Me.DctDateAsAt.Name = "DctDateAsAt"
        Me.DctDateAsAt.ReadOnly = False
        Me.DctDateAsAt.SeparatorCharacter = "/"
        Me.DctDateAsAt.Size = New System.Drawing.Size(128, 24)
        Me.DctDateAsAt.TabIndex = 2
        Me.DctDateAsAt.ToolTipText = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Report as at:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(245, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "to:"
        '
        'DctDateTo
        '
        Me.DctDateTo.DateValue = New Date(0)
        Me.DctDateTo.Location = New System.Drawing.Point(286, 96)
        Me.DctDateTo.Name = "DctDateTo"
        Me.DctDateTo.ReadOnly = False
        Me.DctDateTo.SeparatorCharacter = "/"
        Me.DctDateTo.Size = New System.Drawing.Size(128, 24)
        Me.DctDateTo.TabIndex = 1
        Me.DctDateTo.ToolTipText = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Date Range:"
        '
        'DctDateFrom
        '
        Me.DctDateFrom.DateValue = New Date(0)
        Me.DctDateFrom.Location = New System.Drawing.Point(111, 96)
        Me.DctDateFrom.Name = "DctDateFrom"
        Me.DctDateFrom.ReadOnly = False
        Me.DctDateFrom.SeparatorCharacter = "/"
        Me.DctDateFrom.Size = New System.Drawing.Size(128, 24)
        Me.DctDateFrom.TabIndex = 0
        Me.DctDateFrom.ToolTipText = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(273, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Financial and Asset reports (where applicable):"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(402, 45)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Please define the following default criteria, which will apply to all reports, un" & _
            "less specified otherwise in the following pages."
        '
        'btnSaveDefaults
        '
        Me.btnSaveDefaults.Image = Global.My.Resources.Resources.Floppy
        Me.btnSaveDefaults.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveDefaults.Location = New System.Drawing.Point(166, 427)
        Me.btnSaveDefaults.Name = "btnSaveDefaults"
        Me.btnSaveDefaults.Size = New System.Drawing.Size(121, 23)
        Me.btnSaveDefaults.TabIndex = 1
        Me.btnSaveDefaults.Text = "       Save Defaults"
        Me.btnSaveDefaults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveDefaults.UseVisualStyleBackColor = True
        '
        'btnLoadDefaults
        '
        Me.btnLoadDefaults.Image = Global.My.Resources.Resources.Connection
        Me.btnLoadDefaults.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLoadDefaults.Location = New System.Drawing.Point(27, 427)
        Me.btnLoadDefaults.Name = "btnLoadDefaults"
        Me.btnLoadDefaults.Size = New System.Drawing.Size(121, 23)
        Me.btnLoadDefaults.TabIndex = 0
        Me.btnLoadDefaults.Text = "   Load Defaults"
        Me.btnLoadDefaults.UseVisualStyleBackColor = True
        '
        'tbpFinancial
        '
        Me.tbpFinancial.BackColor = System.Drawing.SystemColors.Control
        Me.tbpFinancial.Controls.Add(Me.BtnUnSelectAllFinancialtReports)
        Me.tbpFinancial.Controls.Add(Me.btnSelectAllFinancial)
        Me.tbpFinancial.Controls.Add(Me.Label4)
        Me.tbpFinancial.Controls.Add(Me.pnlFinancial)
        Me.tbpFinancial.Location = New System.Drawing.Point(4, 22)
        Me.tbpFinancial.Name = "tbpFinancial"
        Me.tbpFinancial.Size = New System.Drawing.Size(980, 468)
        Me.tbpFinancial.TabIndex = 2
        Me.tbpFinancial.Text = "Financial Reports"
        '
        'BtnUnSelectAllFinancialtReports
        '
        Me.BtnUnSelectAllFinancialtReports.Location = New System.Drawing.Point(629, 12)
        Me.BtnUnSelectAllFinancialtReports.Name = "BtnUnSelectAllFinancialtReports"
        Me.BtnUnSelectAllFinancialtReports.Size = New System.Drawing.Size(75, 23)
        Me.BtnUnSelectAllFinancialtReports.TabIndex = 1
        Me.BtnUnSelectAllFinancialtReports.Text = "Unselect All"
        Me.BtnUnSelectAllFinancialtReports.UseVisualStyleBackColor = True
        '
        'btnSelectAllFinancial
        '
        Me.btnSelectAllFinancial.Location = New System.Drawing.Point(535, 12)
        Me.btnSelectAllFinancial.Name = "btnSelectAllFinancial"
        Me.btnSelectAllFinancial.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAllFinancial.TabIndex = 0
        Me.btnSelectAllFinancial.Text = "Select All"
        Me.btnSelectAllFinancial.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(446, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Please select the financial reports you would like to produce and enter the crite" & _
            "ria for them."
        '
        'pnlFinancial
        '
        Me.pnlFinancial.AutoScroll = True
        Me.pnlFinancial.Location = New System.Drawing.Point(23, 44)
        Me.pnlFinancial.Name = "pnlFinancial"
        Me.pnlFinancial.Size = New System.Drawing.Size(948, 416)
        Me.pnlFinancial.TabIndex = 2
        '
        'tbpAssets
        '
        Me.tbpAssets.BackColor = System.Drawing.SystemColors.Control
        Me.tbpAssets.Controls.Add(Me.BtnUnSelectAllAssetReports)
        Me.tbpAssets.Controls.Add(Me.BtnSelectAllAssetReports)
        Me.tbpAssets.Controls.Add(Me.Label5)
        Me.tbpAssets.Controls.Add(Me.pnlAssetReports)
        Me.tbpAssets.Location = New System.Drawing.Point(4, 22)
        Me.tbpAssets.Name = "tbpAssets"
        Me.tbpAssets.Size = New System.Drawing.Size(980, 468)
        Me.tbpAssets.TabIndex = 3
        Me.tbpAssets.Text = "Asset Reports"
        '
        'BtnUnSelectAllAssetReports
        '
        Me.BtnUnSelectAllAssetReports.Location = New System.Drawing.Point(629, 12)
        Me.BtnUnSelectAllAssetReports.Name = "BtnUnSelectAllAssetReports"
        Me.BtnUnSelectAllAssetReports.Size = New System.Drawing.Size(75, 23)
        Me.BtnUnSelectAllAssetReports.TabIndex = 1
        Me.BtnUnSelectAllAssetReports.Text = "Unselect All"
        Me.BtnUnSelectAllAssetReports.UseVisualStyleBackColor = True
        '
        'BtnSelectAllAssetReports
        '
        Me.BtnSelectAllAssetReports.Location = New System.Drawing.Point(535, 12)
        Me.BtnSelectAllAssetReports.Name = "BtnSelectAllAssetReports"
        Me.BtnSelectAllAssetReports.Size = New System.Drawing.Size(75, 23)
        Me.BtnSelectAllAssetReports.TabIndex = 0
        Me.BtnSelectAllAssetReports.Text = "Select All"
        Me.BtnSelectAllAssetReports.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(433, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Please select the asset reports you would like to produce and enter the criteria " & _
            "for them."
        '
        'pnlAssetReports
        '
        Me.pnlAssetReports.AutoScroll = True
        Me.pnlAssetReports.Location = New System.Drawing.Point(23, 44)
        Me.pnlAssetReports.Name = "pnlAssetReports"
        Me.pnlAssetReports.Size = New System.Drawing.Size(948, 416)
        Me.pnlAssetReports.TabIndex = 2
        '
        'tbpInvestors
        '
        Me.tbpInvestors.BackColor = System.Drawing.SystemColors.Control
        Me.tbpInvestors.Controls.Add(Me.BtnInvestorUnselect)
        Me.tbpInvestors.Controls.Add(Me.BtnInvestorSelect)
        Me.tbpInvestors.Controls.Add(Me.Label6)
        Me.tbpInvestors.Controls.Add(Me.pnlInvestorReports)
        Me.tbpInvestors.Location = New System.Drawing.Point(4, 22)
        Me.tbpInvestors.Name = "tbpInvestors"
        Me.tbpInvestors.Size = New System.Drawing.Size(980, 468)
        Me.tbpInvestors.TabIndex = 4
        Me.tbpInvestors.Text = "Investor Reports"
        '
        'BtnInvestorUnselect
        '
        Me.BtnInvestorUnselect.Location = New System.Drawing.Point(629, 12)
        Me.BtnInvestorUnselect.Name = "BtnInvestorUnselect"
        Me.BtnInvestorUnselect.Size = New System.Drawing.Size(75, 23)
        Me.BtnInvestorUnselect.TabIndex = 1
        Me.BtnInvestorUnselect.Text = "Unselect All"
        Me.BtnInvestorUnselect.UseVisualStyleBackColor = True
        '
        'BtnInvestorSelect
        '
        Me.BtnInvestorSelect.Location = New System.Drawing.Point(535, 12)
        Me.BtnInvestorSelect.Name = "BtnInvestorSelect"
        Me.BtnInvestorSelect.Size = New System.Drawing.Size(75, 23)
        Me.BtnInvestorSelect.TabIndex = 0
        Me.BtnInvestorSelect.Text = "Select All"
        Me.BtnInvestorSelect.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(446, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Please select the investor reports you would like to produce and enter the criteri" & _
            "a for them."
        '
        'pnlInvestorReports
        '
        Me.pnlInvestorReports.AutoScroll = True
        Me.pnlInvestorReports.Location = New System.Drawing.Point(23, 44)
        Me.pnlInvestorReports.Name = "pnlInvestorReports"
        Me.pnlInvestorReports.Size = New System.Drawing.Size(948, 416)
        Me.pnlInvestorReports.TabIndex = 2
        '
        'tbpTransactions
        '
        Me.tbpTransactions.BackColor = System.Drawing.SystemColors.Control
        Me.tbpTransactions.Controls.Add(Me.PnlTransactionReports)
        Me.tbpTransactions.Location = New System.Drawing.Point(4, 22)
        Me.tbpTransactions.Name = "tbpTransactions"
        Me.tbpTransactions.Size = New System.Drawing.Size(980, 468)
        Me.tbpTransactions.TabIndex = 5
        Me.tbpTransactions.Text = "Transaction Reports"
        '
        'PnlTransactionReports
        '
        Me.PnlTransactionReports.AutoScroll = True
        Me.PnlTransactionReports.Location = New System.Drawing.Point(16, 26)
        Me.PnlTransactionReports.Name = "PnlTransactionReports"
        Me.PnlTransactionReports.Size = New System.Drawing.Size(948, 416)
        Me.PnlTransactionReports.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnGenerateReports)
        Me.GroupBox3.Controls.Add(Me.btnExit)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 591)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1000, 70)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnGenerateReports
        '
        Me.btnGenerateReports.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateReports.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateReports.Location = New System.Drawing.Point(752, 30)
        Me.btnGenerateReports.Name = "btnGenerateReports"
        Me.btnGenerateReports.Size = New System.Drawing.Size(136, 25)
        Me.btnGenerateReports.TabIndex = 0
        Me.btnGenerateReports.Text = "       Generate Reports"
        Me.btnGenerateReports.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateReports.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(906, 30)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "       Exit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'DlgOpenSettings
        '
        Me.DlgOpenSettings.FileName = "OpenFileDialog1"
        '
        'FrmReportTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmReportTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Tool"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.tbcReports.ResumeLayout(False)
        Me.tbpSelectEntities.ResumeLayout(False)
        Me.grpSelect.ResumeLayout(False)
        Me.grpSelect.PerformLayout()
        Me.tbpOptions.ResumeLayout(False)
        Me.GrpDefaults.ResumeLayout(False)
        Me.GrpDefaults.PerformLayout()
        Me.tbpFinancial.ResumeLayout(False)
        Me.tbpFinancial.PerformLayout()
        Me.tbpAssets.ResumeLayout(False)
        Me.tbpAssets.PerformLayout()
        Me.tbpInvestors.ResumeLayout(False)
        Me.tbpInvestors.PerformLayout()
        Me.tbpTransactions.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents tbcReports As System.Windows.Forms.TabControl
    Friend WithEvents tbpSelectEntities As System.Windows.Forms.TabPage
    Friend WithEvents tbpOptions As System.Windows.Forms.TabPage
    Friend WithEvents tbpFinancial As System.Windows.Forms.TabPage
    Friend WithEvents tbpAssets As System.Windows.Forms.TabPage
    Friend WithEvents tbpInvestors As System.Windows.Forms.TabPage
    Friend WithEvents grpSelect As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbpTransactions As System.Windows.Forms.TabPage
    Friend WithEvents btnInclude As System.Windows.Forms.Button
    Friend WithEvents lstAvailable As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExcludeAll As System.Windows.Forms.Button
    Friend WithEvents btnExclude As System.Windows.Forms.Button
    Friend WithEvents btnIncludeAll As System.Windows.Forms.Button
    Friend WithEvents lstIncluded As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkKeepAvailableSorted As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepIncludedSorted As System.Windows.Forms.CheckBox
    Friend WithEvents BtnUnSelectAllFinancialtReports As System.Windows.Forms.Button
    Friend WithEvents btnSelectAllFinancial As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlFinancial As System.Windows.Forms.Panel
    Friend WithEvents BtnUnSelectAllAssetReports As System.Windows.Forms.Button
    Friend WithEvents BtnSelectAllAssetReports As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlAssetReports As System.Windows.Forms.Panel
    Friend WithEvents btnSaveDefaults As System.Windows.Forms.Button
    Friend WithEvents btnLoadDefaults As System.Windows.Forms.Button
    Friend WithEvents BtnInvestorUnselect As System.Windows.Forms.Button
    Friend WithEvents BtnInvestorSelect As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlInvestorReports As System.Windows.Forms.Panel
    Friend WithEvents btnGenerateReports As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PnlTransactionReports As System.Windows.Forms.Panel
    Friend WithEvents GrpDefaults As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFileDestination As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents ChkExportFiles As System.Windows.Forms.CheckBox
    Friend WithEvents ChkViewScreen As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ChkIncludeNotes As System.Windows.Forms.CheckBox
    Friend WithEvents ChkIncludeCash As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideAccountNumber As System.Windows.Forms.CheckBox
    Friend WithEvents DctDateAsAt As DateControl
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DctDateTo As DateControl
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DctDateFrom As DateControl
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents fbdExport As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents DlgSaveSettings As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DlgOpenSettings As System.Windows.Forms.OpenFileDialog
End Class
