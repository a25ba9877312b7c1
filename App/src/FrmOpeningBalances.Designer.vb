Partial Class FrmOpeningBalances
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTopInfo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dteDate As DateControl
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents tbpAssets As System.Windows.Forms.TabPage
    Friend WithEvents tbpLiability As System.Windows.Forms.TabPage
    Friend WithEvents tbpEquity As System.Windows.Forms.TabPage
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctxDRTotal As CurrencyBox
    Friend WithEvents ctxCRTotal As CurrencyBox
    Friend WithEvents pnlAssets As System.Windows.Forms.Panel
    Friend WithEvents pnlLiabilities As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbcMain As System.Windows.Forms.TabControl
    Friend WithEvents pnlEquity As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ctxAssetDRTotal As CurrencyBox
    Friend WithEvents ctxAssetCRTotal As CurrencyBox
    Friend WithEvents ctxLiabDRTotal As CurrencyBox
    Friend WithEvents ctxEquityDRTotal As CurrencyBox
    Friend WithEvents ctxEquityCRTotal As CurrencyBox
    Friend WithEvents ctxLiabCRTotal As CurrencyBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnCheckAll As System.Windows.Forms.Button
    Friend WithEvents btnUncheckAll As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lnkFXCalculator As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpeningBalances))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblTopInfo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnUncheckAll = New System.Windows.Forms.Button
        Me.btnCheckAll = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnProcess = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lnkFXCalculator = New System.Windows.Forms.LinkLabel
        Me.ctxCRTotal = New CurrencyBox
        Me.ctxDRTotal = New CurrencyBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbcMain = New System.Windows.Forms.TabControl
        Me.tbpAssets = New System.Windows.Forms.TabPage
        Me.ctxAssetCRTotal = New CurrencyBox
        Me.ctxAssetDRTotal = New CurrencyBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlAssets = New System.Windows.Forms.Panel
        Me.tbpLiability = New System.Windows.Forms.TabPage
        Me.Label18 = New System.Windows.Forms.Label
        Me.ctxLiabCRTotal = New CurrencyBox
        Me.ctxLiabDRTotal = New CurrencyBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.pnlLiabilities = New System.Windows.Forms.Panel
        Me.tbpEquity = New System.Windows.Forms.TabPage
        Me.Label19 = New System.Windows.Forms.Label
        Me.ctxEquityCRTotal = New CurrencyBox
        Me.ctxEquityDRTotal = New CurrencyBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.pnlEquity = New System.Windows.Forms.Panel
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.dteDate = New DateControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tbcMain.SuspendLayout()
        Me.tbpAssets.SuspendLayout()
        Me.tbpLiability.SuspendLayout()
        Me.tbpEquity.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblTopInfo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'lblTopInfo
        '
        Me.lblTopInfo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopInfo.Location = New System.Drawing.Point(664, 32)
        Me.lblTopInfo.Name = "lblTopInfo"
        Me.lblTopInfo.Size = New System.Drawing.Size(336, 23)
        Me.lblTopInfo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Load Opening Balances"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.btnUncheckAll)
        Me.GroupBox2.Controls.Add(Me.btnCheckAll)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnProcess)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 608)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.Image = Global.My.Resources.Resources.Symbol_Delete1
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(463, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(193, 25)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "       Delete Saved Opening Balance"
        Me.ToolTip1.SetToolTip(Me.Button1, "Click here to delete the information from any previously saved but unprocessed op" & _
                "ening balances")
        '
        'btnUncheckAll
        '
        Me.btnUncheckAll.Location = New System.Drawing.Point(168, 24)
        Me.btnUncheckAll.Name = "btnUncheckAll"
        Me.btnUncheckAll.Size = New System.Drawing.Size(136, 25)
        Me.btnUncheckAll.TabIndex = 1
        Me.btnUncheckAll.Text = "Uncheck All Asset Lines"
        Me.ToolTip1.SetToolTip(Me.btnUncheckAll, "Click here to untick all of the asset lines")
        '
        'btnCheckAll
        '
        Me.btnCheckAll.Location = New System.Drawing.Point(16, 24)
        Me.btnCheckAll.Name = "btnCheckAll"
        Me.btnCheckAll.Size = New System.Drawing.Size(136, 25)
        Me.btnCheckAll.TabIndex = 0
        Me.btnCheckAll.Text = "Check All Asset Lines"
        Me.ToolTip1.SetToolTip(Me.btnCheckAll, resources.GetString("btnCheckAll.ToolTip"))
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(693, 23)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save the information entered so far." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The transaction will not be proc" & _
                "essed, but this screen will" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "be preloaded with the saved information " & _
                "next time you open it.")
        '
        'btnProcess
        '
        Me.btnProcess.Image = Global.My.Resources.Resources.Process
        Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcess.Location = New System.Drawing.Point(805, 24)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(80, 25)
        Me.btnProcess.TabIndex = 3
        Me.btnProcess.Text = "       Process"
        Me.btnProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnProcess, "Click here to process the opening balance transaction entered ")
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(912, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lnkFXCalculator)
        Me.GroupBox3.Controls.Add(Me.ctxCRTotal)
        Me.GroupBox3.Controls.Add(Me.ctxDRTotal)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.tbcMain)
        Me.GroupBox3.Controls.Add(Me.txtMemo)
        Me.GroupBox3.Controls.Add(Me.dteDate)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1010, 544)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'lnkFXCalculator
        '
        Me.lnkFXCalculator.AutoSize = True
        Me.lnkFXCalculator.Location = New System.Drawing.Point(20, 515)
        Me.lnkFXCalculator.Name = "lnkFXCalculator"
        Me.lnkFXCalculator.Size = New System.Drawing.Size(144, 13)
        Me.lnkFXCalculator.TabIndex = 6
        Me.lnkFXCalculator.TabStop = True
        Me.lnkFXCalculator.Text = "Foreign Exchange Calculator"
        '
        'ctxCRTotal
        '
        Me.ctxCRTotal.DecimalPlaces = 2
        Me.ctxCRTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxCRTotal.EnforceDecimalPlaces = False
        Me.ctxCRTotal.Location = New System.Drawing.Point(787, 512)
        Me.ctxCRTotal.Name = "ctxCRTotal"
        Me.ctxCRTotal.ReadOnly = True
        Me.ctxCRTotal.Size = New System.Drawing.Size(104, 21)
        Me.ctxCRTotal.TabIndex = 4
        Me.ctxCRTotal.Text = "$ 0.00"
        Me.ctxCRTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ctxCRTotal, "This field shows the total amount of credits entered for this transaction")
        '
        'ctxDRTotal
        '
        Me.ctxDRTotal.DecimalPlaces = 2
        Me.ctxDRTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxDRTotal.EnforceDecimalPlaces = False
        Me.ctxDRTotal.Location = New System.Drawing.Point(675, 512)
        Me.ctxDRTotal.Name = "ctxDRTotal"
        Me.ctxDRTotal.ReadOnly = True
        Me.ctxDRTotal.Size = New System.Drawing.Size(104, 21)
        Me.ctxDRTotal.TabIndex = 3
        Me.ctxDRTotal.Text = "$ 0.00"
        Me.ctxDRTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ctxDRTotal, "This field shows the total amount of debits entered for this transaction")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(576, 512)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Total:"
        '
        'tbcMain
        '
        Me.tbcMain.Controls.Add(Me.tbpAssets)
        Me.tbcMain.Controls.Add(Me.tbpLiability)
        Me.tbcMain.Controls.Add(Me.tbpEquity)
        Me.tbcMain.Location = New System.Drawing.Point(8, 80)
        Me.tbcMain.Name = "tbcMain"
        Me.tbcMain.SelectedIndex = 0
        Me.tbcMain.Size = New System.Drawing.Size(992, 424)
        Me.tbcMain.TabIndex = 2
        '
        'tbpAssets
        '
        Me.tbpAssets.Controls.Add(Me.ctxAssetCRTotal)
        Me.tbpAssets.Controls.Add(Me.ctxAssetDRTotal)
        Me.tbpAssets.Controls.Add(Me.Label17)
        Me.tbpAssets.Controls.Add(Me.Label8)
        Me.tbpAssets.Controls.Add(Me.Label7)
        Me.tbpAssets.Controls.Add(Me.Label6)
        Me.tbpAssets.Controls.Add(Me.Label5)
        Me.tbpAssets.Controls.Add(Me.pnlAssets)
        Me.tbpAssets.Location = New System.Drawing.Point(4, 22)
        Me.tbpAssets.Name = "tbpAssets"
        Me.tbpAssets.Size = New System.Drawing.Size(984, 398)
        Me.tbpAssets.TabIndex = 0
        Me.tbpAssets.Text = "Assets"
        '
        'ctxAssetCRTotal
        '
        Me.ctxAssetCRTotal.DecimalPlaces = 2
        Me.ctxAssetCRTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxAssetCRTotal.EnforceDecimalPlaces = False
        Me.ctxAssetCRTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxAssetCRTotal.Location = New System.Drawing.Point(776, 368)
        Me.ctxAssetCRTotal.Name = "ctxAssetCRTotal"
        Me.ctxAssetCRTotal.ReadOnly = True
        Me.ctxAssetCRTotal.Size = New System.Drawing.Size(104, 21)
        Me.ctxAssetCRTotal.TabIndex = 2
        Me.ctxAssetCRTotal.Text = "$ 0.00"
        Me.ctxAssetCRTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ctxAssetCRTotal, "This field shows the total amount of credits entered for asset accounts")
        '
        'ctxAssetDRTotal
        '
        Me.ctxAssetDRTotal.DecimalPlaces = 2
        Me.ctxAssetDRTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxAssetDRTotal.EnforceDecimalPlaces = False
        Me.ctxAssetDRTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxAssetDRTotal.Location = New System.Drawing.Point(664, 368)
        Me.ctxAssetDRTotal.Name = "ctxAssetDRTotal"
        Me.ctxAssetDRTotal.ReadOnly = True
        Me.ctxAssetDRTotal.Size = New System.Drawing.Size(104, 21)
        Me.ctxAssetDRTotal.TabIndex = 1
        Me.ctxAssetDRTotal.Text = "$ 0.00"
        Me.ctxAssetDRTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ctxAssetDRTotal, "This field shows the total amount of debits entered for asset accounts")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(560, 368)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 23)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Assets Total:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(792, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Credit (decrease)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(680, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Debit (increase)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(560, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Balance"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Account"
        '
        'pnlAssets
        '
        Me.pnlAssets.AutoScroll = True
        Me.pnlAssets.Location = New System.Drawing.Point(8, 32)
        Me.pnlAssets.Name = "pnlAssets"
        Me.pnlAssets.Size = New System.Drawing.Size(968, 328)
        Me.pnlAssets.TabIndex = 0
        '
        'tbpLiability
        '
        Me.tbpLiability.Controls.Add(Me.Label18)
        Me.tbpLiability.Controls.Add(Me.ctxLiabCRTotal)
        Me.tbpLiability.Controls.Add(Me.ctxLiabDRTotal)
        Me.tbpLiability.Controls.Add(Me.Label9)
        Me.tbpLiability.Controls.Add(Me.Label10)
        Me.tbpLiability.Controls.Add(Me.Label11)
        Me.tbpLiability.Controls.Add(Me.Label12)
        Me.tbpLiability.Controls.Add(Me.pnlLiabilities)
        Me.tbpLiability.Location = New System.Drawing.Point(4, 22)
        Me.tbpLiability.Name = "tbpLiability"
        Me.tbpLiability.Size = New System.Drawing.Size(984, 398)
        Me.tbpLiability.TabIndex = 1
        Me.tbpLiability.Text = "Liabilities"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(552, 368)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 23)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Liabilities Total:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctxLiabCRTotal
        '
        Me.ctxLiabCRTotal.DecimalPlaces = 2
        Me.ctxLiabCRTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxLiabCRTotal.EnforceDecimalPlaces = False
        Me.ctxLiabCRTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxLiabCRTotal.Location = New System.Drawing.Point(776, 368)
        Me.ctxLiabCRTotal.Name = "ctxLiabCRTotal"
        Me.ctxLiabCRTotal.ReadOnly = True
        Me.ctxLiabCRTotal.Size = New System.Drawing.Size(104, 21)
        Me.ctxLiabCRTotal.TabIndex = 2
        Me.ctxLiabCRTotal.Text = "$ 0.00"
        Me.ctxLiabCRTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ctxLiabCRTotal, "This field shows the total amount of credits entered for liability accounts")
        '
        'ctxLiabDRTotal
        '
        Me.ctxLiabDRTotal.DecimalPlaces = 2
        Me.ctxLiabDRTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxLiabDRTotal.EnforceDecimalPlaces = False
        Me.ctxLiabDRTotal.Location = New System.Drawing.Point(664, 368)
        Me.ctxLiabDRTotal.Name = "ctxLiabDRTotal"
        Me.ctxLiabDRTotal.ReadOnly = True
        Me.ctxLiabDRTotal.Size = New System.Drawing.Size(104, 21)
        Me.ctxLiabDRTotal.TabIndex = 1
        Me.ctxLiabDRTotal.Text = "$ 0.00"
        Me.ctxLiabDRTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ctxLiabDRTotal, "This field shows the total amount of debits entered for liability accounts")
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(792, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Credit (increase)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(680, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Debit (decrease)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(560, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Balance"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Account"
        '
        'pnlLiabilities
        '
        Me.pnlLiabilities.AutoScroll = True
        Me.pnlLiabilities.Location = New System.Drawing.Point(8, 32)
        Me.pnlLiabilities.Name = "pnlLiabilities"
        Me.pnlLiabilities.Size = New System.Drawing.Size(968, 328)
        Me.pnlLiabilities.TabIndex = 0
        '
        'tbpEquity
        '
        Me.tbpEquity.Controls.Add(Me.Label19)
        Me.tbpEquity.Controls.Add(Me.ctxEquityCRTotal)
        Me.tbpEquity.Controls.Add(Me.ctxEquityDRTotal)
        Me.tbpEquity.Controls.Add(Me.Label13)
        Me.tbpEquity.Controls.Add(Me.Label14)
        Me.tbpEquity.Controls.Add(Me.Label15)
        Me.tbpEquity.Controls.Add(Me.Label16)
        Me.tbpEquity.Controls.Add(Me.pnlEquity)
        Me.tbpEquity.Location = New System.Drawing.Point(4, 22)
        Me.tbpEquity.Name = "tbpEquity"
        Me.tbpEquity.Size = New System.Drawing.Size(984, 398)
        Me.tbpEquity.TabIndex = 2
        Me.tbpEquity.Text = "Equity"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(552, 368)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 23)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "Equity Total:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctxEquityCRTotal
        '
        Me.ctxEquityCRTotal.DecimalPlaces = 2
        Me.ctxEquityCRTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxEquityCRTotal.EnforceDecimalPlaces = False
        Me.ctxEquityCRTotal.Location = New System.Drawing.Point(776, 368)
        Me.ctxEquityCRTotal.Name = "ctxEquityCRTotal"
        Me.ctxEquityCRTotal.ReadOnly = True
        Me.ctxEquityCRTotal.Size = New System.Drawing.Size(104, 21)
        Me.ctxEquityCRTotal.TabIndex = 2
        Me.ctxEquityCRTotal.Text = "$ 0.00"
        Me.ctxEquityCRTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ctxEquityCRTotal, "This field shows the total amount of credits entered for equity accounts")
        '
        'ctxEquityDRTotal
        '
        Me.ctxEquityDRTotal.DecimalPlaces = 2
        Me.ctxEquityDRTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxEquityDRTotal.EnforceDecimalPlaces = False
        Me.ctxEquityDRTotal.Location = New System.Drawing.Point(664, 368)
        Me.ctxEquityDRTotal.Name = "ctxEquityDRTotal"
        Me.ctxEquityDRTotal.ReadOnly = True
        Me.ctxEquityDRTotal.Size = New System.Drawing.Size(104, 21)
        Me.ctxEquityDRTotal.TabIndex = 1
        Me.ctxEquityDRTotal.Text = "$ 0.00"
        Me.ctxEquityDRTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ctxEquityDRTotal, "This field shows the total amount of debits entered for equity accounts")
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(788, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 16)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Credit (increase)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(676, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 16)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Debit (decrease)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(560, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 16)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Balance"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Account"
        '
        'pnlEquity
        '
        Me.pnlEquity.AutoScroll = True
        Me.pnlEquity.Location = New System.Drawing.Point(8, 32)
        Me.pnlEquity.Name = "pnlEquity"
        Me.pnlEquity.Size = New System.Drawing.Size(968, 328)
        Me.pnlEquity.TabIndex = 0
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(272, 16)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(248, 56)
        Me.txtMemo.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtMemo, "Please enter a short description for this transaction")
        '
        'dteDate
        '
        Me.dteDate.DateValue = New Date(CType(0, Long))
        Me.dteDate.Location = New System.Drawing.Point(56, 16)
        Me.dteDate.Name = "dteDate"
        Me.dteDate.ReadOnly = False
        Me.dteDate.SeparatorCharacter = "/"
        Me.dteDate.Size = New System.Drawing.Size(128, 24)
        Me.dteDate.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.dteDate, "This is the date of this Opening Balance transaction")
        Me.dteDate.ToolTipText = "This is the date of this Opening Balance transaction"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(224, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Memo:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmOpeningBalances
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1026, 668)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmOpeningBalances"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Load Opening Balances"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tbcMain.ResumeLayout(False)
        Me.tbpAssets.ResumeLayout(False)
        Me.tbpAssets.PerformLayout()
        Me.tbpLiability.ResumeLayout(False)
        Me.tbpLiability.PerformLayout()
        Me.tbpEquity.ResumeLayout(False)
        Me.tbpEquity.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
