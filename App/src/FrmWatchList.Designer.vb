<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWatchList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWatchList))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblSubHeader = New System.Windows.Forms.Label
        Me.LblInternetInfo = New System.Windows.Forms.Label
        Me.lblAssetDisplay = New System.Windows.Forms.Label
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GrpSelect = New System.Windows.Forms.GroupBox
        Me.LblResfreshNote = New System.Windows.Forms.Label
        Me.LblLastResfreshTime = New System.Windows.Forms.Label
        Me.lblWatch = New System.Windows.Forms.Label
        Me.labelExchange = New System.Windows.Forms.Label
        Me.CmbExchange = New System.Windows.Forms.ComboBox
        Me.btnAddWatchItem = New System.Windows.Forms.Button
        Me.TxtCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmbWatchList = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.PnlItems = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LblChangePercentage = New System.Windows.Forms.Label
        Me.LblHigh = New System.Windows.Forms.Label
        Me.LblLast = New System.Windows.Forms.Label
        Me.lblRemove = New System.Windows.Forms.Label
        Me.LblCode = New System.Windows.Forms.Label
        Me.LblOpen = New System.Windows.Forms.Label
        Me.LblVolume = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblLow = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.PnlMain = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GrpSelect.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.LblSubHeader)
        Me.GroupBox1.Controls.Add(Me.LblInternetInfo)
        Me.GroupBox1.Controls.Add(Me.lblAssetDisplay)
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(7, -12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 79)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'LblSubHeader
        '
        Me.LblSubHeader.AutoSize = True
        Me.LblSubHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubHeader.Location = New System.Drawing.Point(40, 56)
        Me.LblSubHeader.Name = "LblSubHeader"
        Me.LblSubHeader.Size = New System.Drawing.Size(51, 13)
        Me.LblSubHeader.TabIndex = 30
        Me.LblSubHeader.Text = "Watchlist"
        Me.LblSubHeader.Visible = False
        '
        'LblInternetInfo
        '
        Me.LblInternetInfo.AutoSize = True
        Me.LblInternetInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInternetInfo.Location = New System.Drawing.Point(153, 31)
        Me.LblInternetInfo.Name = "LblInternetInfo"
        Me.LblInternetInfo.Size = New System.Drawing.Size(0, 18)
        Me.LblInternetInfo.TabIndex = 29
        '
        'lblAssetDisplay
        '
        Me.lblAssetDisplay.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssetDisplay.Location = New System.Drawing.Point(712, 32)
        Me.lblAssetDisplay.Name = "lblAssetDisplay"
        Me.lblAssetDisplay.Size = New System.Drawing.Size(280, 23)
        Me.lblAssetDisplay.TabIndex = 1
        Me.lblAssetDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(27, 30)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(85, 19)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Watchlist"
        '
        'GrpSelect
        '
        Me.GrpSelect.Controls.Add(Me.LblResfreshNote)
        Me.GrpSelect.Controls.Add(Me.LblLastResfreshTime)
        Me.GrpSelect.Controls.Add(Me.lblWatch)
        Me.GrpSelect.Controls.Add(Me.labelExchange)
        Me.GrpSelect.Controls.Add(Me.CmbExchange)
        Me.GrpSelect.Controls.Add(Me.btnAddWatchItem)
        Me.GrpSelect.Controls.Add(Me.TxtCode)
        Me.GrpSelect.Controls.Add(Me.Label2)
        Me.GrpSelect.Controls.Add(Me.CmbWatchList)
        Me.GrpSelect.Controls.Add(Me.Label1)
        Me.GrpSelect.Location = New System.Drawing.Point(7, 71)
        Me.GrpSelect.Name = "GrpSelect"
        Me.GrpSelect.Size = New System.Drawing.Size(1008, 107)
        Me.GrpSelect.TabIndex = 2
        Me.GrpSelect.TabStop = False
        '
        'LblResfreshNote
        '
        Me.LblResfreshNote.AutoSize = True
        Me.LblResfreshNote.Location = New System.Drawing.Point(642, 69)
        Me.LblResfreshNote.Name = "LblResfreshNote"
        Me.LblResfreshNote.Size = New System.Drawing.Size(0, 13)
        Me.LblResfreshNote.TabIndex = 30
        '
        'LblLastResfreshTime
        '
        Me.LblLastResfreshTime.AutoSize = True
        Me.LblLastResfreshTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLastResfreshTime.Location = New System.Drawing.Point(831, 45)
        Me.LblLastResfreshTime.Name = "LblLastResfreshTime"
        Me.LblLastResfreshTime.Size = New System.Drawing.Size(0, 13)
        Me.LblLastResfreshTime.TabIndex = 29
        '
        'lblWatch
        '
        Me.lblWatch.AutoSize = True
        Me.lblWatch.Location = New System.Drawing.Point(676, 45)
        Me.lblWatch.Name = "lblWatch"
        Me.lblWatch.Size = New System.Drawing.Size(0, 13)
        Me.lblWatch.TabIndex = 28
        '
        'labelExchange
        '
        Me.labelExchange.AutoSize = True
        Me.labelExchange.Location = New System.Drawing.Point(12, 67)
        Me.labelExchange.Name = "labelExchange"
        Me.labelExchange.Size = New System.Drawing.Size(58, 13)
        Me.labelExchange.TabIndex = 5
        Me.labelExchange.Text = "Exchange:"
        '
        'CmbExchange
        '
        Me.CmbExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbExchange.FormattingEnabled = True
        Me.CmbExchange.Location = New System.Drawing.Point(154, 64)
        Me.CmbExchange.Name = "CmbExchange"
        Me.CmbExchange.Size = New System.Drawing.Size(247, 21)
        Me.CmbExchange.TabIndex = 2
        '
        'btnAddWatchItem
        '
        Me.btnAddWatchItem.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnAddWatchItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddWatchItem.Location = New System.Drawing.Point(421, 60)
        Me.btnAddWatchItem.Name = "btnAddWatchItem"
        Me.btnAddWatchItem.Size = New System.Drawing.Size(77, 25)
        Me.btnAddWatchItem.TabIndex = 4
        Me.btnAddWatchItem.Text = "       Add"
        Me.btnAddWatchItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCode
        '
        Me.TxtCode.Location = New System.Drawing.Point(154, 40)
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.Size = New System.Drawing.Size(247, 20)
        Me.TxtCode.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Add code:"
        '
        'CmbWatchList
        '
        Me.CmbWatchList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWatchList.FormattingEnabled = True
        Me.CmbWatchList.Location = New System.Drawing.Point(154, 15)
        Me.CmbWatchList.Name = "CmbWatchList"
        Me.CmbWatchList.Size = New System.Drawing.Size(247, 21)
        Me.CmbWatchList.Sorted = True
        Me.CmbWatchList.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select watchlist to display:"
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = Global.My.Resources.Resources.Process
        Me.BtnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRefresh.Location = New System.Drawing.Point(15, 15)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(76, 25)
        Me.BtnRefresh.TabIndex = 27
        Me.BtnRefresh.Text = "   Refresh"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'PnlItems
        '
        Me.PnlItems.AutoScroll = True
        Me.PnlItems.AutoSize = True
        Me.PnlItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlItems.Location = New System.Drawing.Point(0, 30)
        Me.PnlItems.Name = "PnlItems"
        Me.PnlItems.Size = New System.Drawing.Size(1002, 368)
        Me.PnlItems.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblChangePercentage)
        Me.Panel1.Controls.Add(Me.LblHigh)
        Me.Panel1.Controls.Add(Me.LblLast)
        Me.Panel1.Controls.Add(Me.lblRemove)
        Me.Panel1.Controls.Add(Me.LblCode)
        Me.Panel1.Controls.Add(Me.LblOpen)
        Me.Panel1.Controls.Add(Me.LblVolume)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblLow)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1002, 30)
        Me.Panel1.TabIndex = 2
        '
        'LblChangePercentage
        '
        Me.LblChangePercentage.Location = New System.Drawing.Point(154, 1)
        Me.LblChangePercentage.Name = "LblChangePercentage"
        Me.LblChangePercentage.Size = New System.Drawing.Size(130, 28)
        Me.LblChangePercentage.TabIndex = 2
        Me.LblChangePercentage.Text = "+/-"
        Me.LblChangePercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblHigh
        '
        Me.LblHigh.Location = New System.Drawing.Point(367, 1)
        Me.LblHigh.Name = "LblHigh"
        Me.LblHigh.Size = New System.Drawing.Size(68, 28)
        Me.LblHigh.TabIndex = 3
        Me.LblHigh.Text = "High"
        Me.LblHigh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLast
        '
        Me.LblLast.Location = New System.Drawing.Point(79, 1)
        Me.LblLast.Name = "LblLast"
        Me.LblLast.Size = New System.Drawing.Size(68, 28)
        Me.LblLast.TabIndex = 1
        Me.LblLast.Text = "Last"
        Me.LblLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRemove
        '
        Me.lblRemove.Location = New System.Drawing.Point(901, 1)
        Me.lblRemove.Name = "lblRemove"
        Me.lblRemove.Size = New System.Drawing.Size(71, 28)
        Me.lblRemove.TabIndex = 15
        Me.lblRemove.Text = "Remove"
        Me.lblRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCode
        '
        Me.LblCode.Location = New System.Drawing.Point(3, 1)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(68, 28)
        Me.LblCode.TabIndex = 0
        Me.LblCode.Text = "Code"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOpen
        '
        Me.LblOpen.Location = New System.Drawing.Point(292, 1)
        Me.LblOpen.Name = "LblOpen"
        Me.LblOpen.Size = New System.Drawing.Size(68, 28)
        Me.LblOpen.TabIndex = 14
        Me.LblOpen.Text = "Open"
        Me.LblOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVolume
        '
        Me.LblVolume.Location = New System.Drawing.Point(794, 1)
        Me.LblVolume.Name = "LblVolume"
        Me.LblVolume.Size = New System.Drawing.Size(101, 28)
        Me.LblVolume.TabIndex = 13
        Me.LblVolume.Text = "Volume"
        Me.LblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(442, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 28)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "High Alert"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(748, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 28)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "News"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLow
        '
        Me.lblLow.Location = New System.Drawing.Point(520, 1)
        Me.lblLow.Name = "lblLow"
        Me.lblLow.Size = New System.Drawing.Size(68, 28)
        Me.lblLow.TabIndex = 8
        Me.lblLow.Text = "Low"
        Me.lblLow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(673, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 28)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Chart"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(595, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 28)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Low Alert"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnSave)
        Me.GroupBox4.Controls.Add(Me.btnExit)
        Me.GroupBox4.Controls.Add(Me.BtnRefresh)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 595)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1008, 49)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(789, 16)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(898, 16)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "Exit"
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.PnlItems)
        Me.PnlMain.Controls.Add(Me.Panel1)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(3, 16)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1002, 398)
        Me.PnlMain.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PnlMain)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 178)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1008, 417)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'FrmWatchList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 647)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GrpSelect)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmWatchList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Watchlist"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GrpSelect.ResumeLayout(False)
        Me.GrpSelect.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlMain.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAssetDisplay As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents GrpSelect As System.Windows.Forms.GroupBox
    Friend WithEvents CmbWatchList As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnAddWatchItem As System.Windows.Forms.Button
    Friend WithEvents labelExchange As System.Windows.Forms.Label
    Friend WithEvents CmbExchange As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PnlItems As System.Windows.Forms.Panel
    Friend WithEvents LblChangePercentage As System.Windows.Forms.Label
    Friend WithEvents LblLast As System.Windows.Forms.Label
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblVolume As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLow As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblHigh As System.Windows.Forms.Label
    Friend WithEvents LblOpen As System.Windows.Forms.Label
    Friend WithEvents lblRemove As System.Windows.Forms.Label
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblLastResfreshTime As System.Windows.Forms.Label
    Friend WithEvents lblWatch As System.Windows.Forms.Label
    Friend WithEvents LblResfreshNote As System.Windows.Forms.Label
    Friend WithEvents LblInternetInfo As System.Windows.Forms.Label
    Friend WithEvents LblSubHeader As System.Windows.Forms.Label
End Class
