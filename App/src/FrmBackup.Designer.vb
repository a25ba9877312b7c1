Partial Public Class FrmBackup
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PnlFiles As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _LblFileCount As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BttnOk As System.Windows.Forms.Button
    Friend WithEvents BttnExit As System.Windows.Forms.Button
    Friend WithEvents _LblFileSize As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BttnCheck As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BttnUncheck As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBackup))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PnlFiles = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._LblFileCount = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._LblFileSize = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BttnUncheck = New System.Windows.Forms.Button
        Me.BttnOk = New System.Windows.Forms.Button
        Me.BttnExit = New System.Windows.Forms.Button
        Me.BttnCheck = New System.Windows.Forms.Button
        Me.TipFullFileName = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 64)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(392, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Backup  Entity"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(465, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The backup process will store a copy of your Entity file( *.minv) and any of the " & _
            "selected attachments below: "
        '
        'PnlFiles
        '
        Me.PnlFiles.AutoScroll = True
        Me.PnlFiles.Location = New System.Drawing.Point(6, 49)
        Me.PnlFiles.Name = "PnlFiles"
        Me.PnlFiles.Size = New System.Drawing.Size(471, 222)
        Me.PnlFiles.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._LblFileCount)
        Me.GroupBox2.Controls.Add(Me.PnlFiles)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me._LblFileSize)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(480, 304)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        '_LblFileCount
        '
        Me._LblFileCount.Location = New System.Drawing.Point(54, 274)
        Me._LblFileCount.Name = "_LblFileCount"
        Me._LblFileCount.Size = New System.Drawing.Size(52, 23)
        Me._LblFileCount.TabIndex = 17
        Me._LblFileCount.Text = "0.0"
        Me._LblFileCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(225, 274)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 23)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Total size:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Total files:"
        '
        '_LblFileSize
        '
        Me._LblFileSize.Location = New System.Drawing.Point(299, 274)
        Me._LblFileSize.Name = "_LblFileSize"
        Me._LblFileSize.Size = New System.Drawing.Size(84, 23)
        Me._LblFileSize.TabIndex = 13
        Me._LblFileSize.Text = "0"
        Me._LblFileSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BttnUncheck)
        Me.GroupBox3.Controls.Add(Me.BttnOk)
        Me.GroupBox3.Controls.Add(Me.BttnExit)
        Me.GroupBox3.Controls.Add(Me.BttnCheck)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 359)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(480, 57)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'BttnUncheck
        '
        Me.BttnUncheck.Location = New System.Drawing.Point(112, 22)
        Me.BttnUncheck.Name = "BttnUncheck"
        Me.BttnUncheck.Size = New System.Drawing.Size(104, 25)
        Me.BttnUncheck.TabIndex = 1
        Me.BttnUncheck.Text = "Uncheck All"
        '
        'BttnOk
        '
        Me.BttnOk.Image = Global.My.Resources.Resources.Symbol_Check
        Me.BttnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnOk.Location = New System.Drawing.Point(299, 22)
        Me.BttnOk.Name = "BttnOk"
        Me.BttnOk.Size = New System.Drawing.Size(80, 25)
        Me.BttnOk.TabIndex = 2
        Me.BttnOk.Text = "OK"
        '
        'BttnExit
        '
        Me.BttnExit.Image = Global.My.Resources.Resources.Logout
        Me.BttnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnExit.Location = New System.Drawing.Point(389, 22)
        Me.BttnExit.Name = "BttnExit"
        Me.BttnExit.Size = New System.Drawing.Size(80, 25)
        Me.BttnExit.TabIndex = 3
        Me.BttnExit.Text = "Exit"
        '
        'BttnCheck
        '
        Me.BttnCheck.Location = New System.Drawing.Point(17, 22)
        Me.BttnCheck.Name = "BttnCheck"
        Me.BttnCheck.Size = New System.Drawing.Size(89, 25)
        Me.BttnCheck.TabIndex = 0
        Me.BttnCheck.Text = "Check All"
        '
        'FrmBackup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(500, 416)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBackup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TipFullFileName As ManageInvestToolTip
End Class
