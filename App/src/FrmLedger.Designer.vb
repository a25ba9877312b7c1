Partial Class FrmLedger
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
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblAccountNumber As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dctStartDate As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dctEndDate As DateControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLedger))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblAccountNumber = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dtgDetails = New System.Windows.Forms.DataGridView
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.chkIncludeReversed = New System.Windows.Forms.CheckBox
        Me.dctEndDate = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.dctStartDate = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dtgDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblAccountNumber)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountNumber.Location = New System.Drawing.Point(16, 26)
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.Size = New System.Drawing.Size(488, 23)
        Me.lblAccountNumber.TabIndex = 0
        Me.lblAccountNumber.Text = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnPrint)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 424)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(760, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.Image = Global.My.Resources.Resources.Printer_1
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(11, 20)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 25)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "       Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnPrint, "Click here to print the activity for this account as displayed above")
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(670, 20)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dtgDetails)
        Me.GroupBox3.Controls.Add(Me.btnRefresh)
        Me.GroupBox3.Controls.Add(Me.chkIncludeReversed)
        Me.GroupBox3.Controls.Add(Me.dctEndDate)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.dctStartDate)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(760, 360)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'dtgDetails
        '
        Me.dtgDetails.AllowDrop = True
        Me.dtgDetails.AllowUserToAddRows = False
        Me.dtgDetails.AllowUserToDeleteRows = False
        Me.dtgDetails.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dtgDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgDetails.Location = New System.Drawing.Point(11, 70)
        Me.dtgDetails.Name = "dtgDetails"
        Me.dtgDetails.Size = New System.Drawing.Size(739, 284)
        Me.dtgDetails.TabIndex = 7
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = Global.My.Resources.Resources.Refresh
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(312, 40)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(80, 25)
        Me.btnRefresh.TabIndex = 3
        Me.btnRefresh.Text = "       Refresh"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Click here to refresh the display below")
        '
        'chkIncludeReversed
        '
        Me.chkIncludeReversed.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIncludeReversed.Location = New System.Drawing.Point(11, 42)
        Me.chkIncludeReversed.Name = "chkIncludeReversed"
        Me.chkIncludeReversed.Size = New System.Drawing.Size(120, 24)
        Me.chkIncludeReversed.TabIndex = 2
        Me.chkIncludeReversed.Text = "Include Reversed"
        Me.ToolTip1.SetToolTip(Me.chkIncludeReversed, "Tick this box if you would like to include postings from transactions that have b" & _
                "een reversed")
        Me.chkIncludeReversed.Visible = False
        '
        'dctEndDate
        '
        Me.dctEndDate.DateValue = New Date(CType(0, Long))
        Me.dctEndDate.Location = New System.Drawing.Point(272, 16)
        Me.dctEndDate.Name = "dctEndDate"
        Me.dctEndDate.ReadOnly = False
        Me.dctEndDate.SeparatorCharacter = "/"
        Me.dctEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dctEndDate.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dctEndDate, "Please enter the end of the date range to investigate")
        Me.dctEndDate.ToolTipText = "Please enter the end of the date range to investigate"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "to:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dctStartDate
        '
        Me.dctStartDate.DateValue = New Date(CType(0, Long))
        Me.dctStartDate.Location = New System.Drawing.Point(112, 16)
        Me.dctStartDate.Name = "dctStartDate"
        Me.dctStartDate.ReadOnly = False
        Me.dctStartDate.SeparatorCharacter = "/"
        Me.dctStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dctStartDate.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.dctStartDate, "Please enter the start of the date range to investigate")
        Me.dctStartDate.ToolTipText = "Please enter the start of the date range to investigate"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Date Range: from"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(30, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(695, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "This screen is used to display the activity on the selected account."
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmLedger
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(770, 488)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLedger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ledger Window"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dtgDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtgDetails As System.Windows.Forms.DataGridView
    Friend WithEvents chkIncludeReversed As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip

End Class
