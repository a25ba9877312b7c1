Partial Class FrmCreateEntityPageFour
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblUSStates As System.Windows.Forms.Label
    Friend WithEvents cmbUSStates As System.Windows.Forms.ComboBox
    Friend WithEvents prbAccount As System.Windows.Forms.ProgressBar
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCreateAccounts As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dclFinPeriodEndDate As DateControl
    Friend WithEvents dclFinPeriodStartDate As DateControl
    Friend WithEvents imlLedger As System.Windows.Forms.ImageList
    Friend WithEvents Label4 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreateEntityPageFour))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.dclFinPeriodEndDate = New DateControl
        Me.dclFinPeriodStartDate = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.prbAccount = New System.Windows.Forms.ProgressBar
        Me.btnCreateAccounts = New System.Windows.Forms.Button
        Me.cmbUSStates = New System.Windows.Forms.ComboBox
        Me.LblUSStates = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.imlLedger = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblHeader)
        Me.GroupBox3.Location = New System.Drawing.Point(7, -10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(608, 70)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 19)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Step 4 -"
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(98, 31)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(501, 33)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "Please enter the date range of the current financial period"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.lblInfo)
        Me.GroupBox2.Controls.Add(Me.dclFinPeriodEndDate)
        Me.GroupBox2.Controls.Add(Me.dclFinPeriodStartDate)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.prbAccount)
        Me.GroupBox2.Controls.Add(Me.btnCreateAccounts)
        Me.GroupBox2.Controls.Add(Me.cmbUSStates)
        Me.GroupBox2.Controls.Add(Me.LblUSStates)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 276)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(20, 157)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(239, 63)
        Me.lblInfo.TabIndex = 5
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dclFinPeriodEndDate
        '
        Me.dclFinPeriodEndDate.DateValue = New Date(CType(0, Long))
        Me.dclFinPeriodEndDate.Location = New System.Drawing.Point(265, 83)
        Me.dclFinPeriodEndDate.Name = "dclFinPeriodEndDate"
        Me.dclFinPeriodEndDate.ReadOnly = False
        Me.dclFinPeriodEndDate.SeparatorCharacter = "/"
        Me.dclFinPeriodEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dclFinPeriodEndDate.TabIndex = 1
        Me.dclFinPeriodEndDate.ToolTipText = ""
        '
        'dclFinPeriodStartDate
        '
        Me.dclFinPeriodStartDate.DateValue = New Date(CType(0, Long))
        Me.dclFinPeriodStartDate.Location = New System.Drawing.Point(265, 53)
        Me.dclFinPeriodStartDate.Name = "dclFinPeriodStartDate"
        Me.dclFinPeriodStartDate.ReadOnly = False
        Me.dclFinPeriodStartDate.SeparatorCharacter = "/"
        Me.dclFinPeriodStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dclFinPeriodStartDate.TabIndex = 0
        Me.dclFinPeriodStartDate.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(239, 28)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Please enter current financial period start date:"
        '
        'prbAccount
        '
        Me.prbAccount.Location = New System.Drawing.Point(265, 172)
        Me.prbAccount.Name = "prbAccount"
        Me.prbAccount.Size = New System.Drawing.Size(249, 16)
        Me.prbAccount.TabIndex = 4
        Me.prbAccount.Visible = False
        '
        'btnCreateAccounts
        '
        Me.btnCreateAccounts.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnCreateAccounts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateAccounts.Location = New System.Drawing.Point(434, 132)
        Me.btnCreateAccounts.Name = "btnCreateAccounts"
        Me.btnCreateAccounts.Size = New System.Drawing.Size(80, 25)
        Me.btnCreateAccounts.TabIndex = 3
        Me.btnCreateAccounts.Text = "     Confirm   "
        Me.btnCreateAccounts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnCreateAccounts, "Click here to Confirm selection, and generate account structure")
        '
        'cmbUSStates
        '
        Me.cmbUSStates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUSStates.DropDownWidth = 200
        Me.cmbUSStates.Location = New System.Drawing.Point(265, 134)
        Me.cmbUSStates.Name = "cmbUSStates"
        Me.cmbUSStates.Size = New System.Drawing.Size(146, 21)
        Me.cmbUSStates.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbUSStates, "Please select one of the cultures from this list")
        '
        'LblUSStates
        '
        Me.LblUSStates.Location = New System.Drawing.Point(20, 137)
        Me.LblUSStates.Name = "LblUSStates"
        Me.LblUSStates.Size = New System.Drawing.Size(206, 20)
        Me.LblUSStates.TabIndex = 0
        Me.LblUSStates.Text = "Please select a state:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(203, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 28)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "end date:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Controls.Add(Me.btnBack)
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 341)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 64)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = Global.My.Resources.Resources.Navigation_Green_Right
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.Location = New System.Drawing.Point(520, 24)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 25)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Next       "
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnNext, "Click here to proceed to the Next step")
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Image = Global.My.Resources.Resources.Navigation_Green_Left
        Me.btnBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.Location = New System.Drawing.Point(13, 24)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(80, 25)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "       Back"
        Me.btnBack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnBack, "Click here to go Back to the previous step")
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(264, 24)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Click here to Cancel the setup")
        '
        'imlLedger
        '
        Me.imlLedger.ImageStream = CType(resources.GetObject("imlLedger.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlLedger.TransparentColor = System.Drawing.Color.Transparent
        Me.imlLedger.Images.SetKeyName(0, "")
        Me.imlLedger.Images.SetKeyName(1, "")
        '
        'FrmCreateEntityPageFour
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(622, 412)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(630, 420)
        Me.Name = "FrmCreateEntityPageFour"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account List"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
