<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectEntity
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            If BWInternetChecker IsNot Nothing Then BWInternetChecker = Nothing
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents lstEntities As System.Windows.Forms.ListBox
    Friend WithEvents ctxMenuList As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents ofdFileSelector As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents WebBrowserMI As System.Windows.Forms.WebBrowser
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelectEntity))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.WebBrowserMI = New System.Windows.Forms.WebBrowser
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lnkWeb = New System.Windows.Forms.LinkLabel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblWelcome = New System.Windows.Forms.Label
        Me.lstEntities = New System.Windows.Forms.ListBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.btnCreate = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.btnRestore = New System.Windows.Forms.Button
        Me.ctxMenuList = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.ofdFileSelector = New System.Windows.Forms.OpenFileDialog
        Me.lblSelected = New System.Windows.Forms.Label
        Me.BWInternetChecker = New System.ComponentModel.BackgroundWorker
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnRemove = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lnkWeb)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(-8, -16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(261, 526)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.WebBrowserMI)
        Me.Panel1.Location = New System.Drawing.Point(27, 125)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(221, 329)
        Me.Panel1.TabIndex = 5
        '
        'WebBrowserMI
        '
        Me.WebBrowserMI.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowserMI.Location = New System.Drawing.Point(-2, -2)
        Me.WebBrowserMI.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserMI.Name = "WebBrowserMI"
        Me.WebBrowserMI.ScriptErrorsSuppressed = True
        Me.WebBrowserMI.ScrollBarsEnabled = False
        Me.WebBrowserMI.Size = New System.Drawing.Size(230, 331)
        Me.WebBrowserMI.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.WebBrowserMI, "Attempting to connect to ElsaRex Online.")
        Me.WebBrowserMI.Url = New System.Uri("C:\Program Files\Microsoft Visual Studio 8\Common7\IDE\files\WebConnect.html", System.UriKind.Absolute)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(27, 39)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(221, 55)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'lnkWeb
        '
        Me.lnkWeb.Location = New System.Drawing.Point(32, 469)
        Me.lnkWeb.Name = "lnkWeb"
        Me.lnkWeb.Size = New System.Drawing.Size(216, 23)
        Me.lnkWeb.TabIndex = 2
        Me.lnkWeb.TabStop = True
        Me.lnkWeb.Text = "www.vendor.example"
        Me.lnkWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lnkWeb, "Click here to visit our website")
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(24, 460)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(224, 8)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'lblWelcome
        '
        Me.lblWelcome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcome.Location = New System.Drawing.Point(272, 34)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(204, 23)
        Me.lblWelcome.TabIndex = 1
        Me.lblWelcome.Text = "Welcome to ElsaRex."
        '
        'lstEntities
        '
        Me.lstEntities.Location = New System.Drawing.Point(272, 110)
        Me.lstEntities.Name = "lstEntities"
        Me.lstEntities.Size = New System.Drawing.Size(344, 238)
        Me.lstEntities.TabIndex = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.Image = Global.My.Resources.Resources.Folder_1_Documents
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowse.Location = New System.Drawing.Point(272, 405)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(80, 25)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "       Browse"
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnBrowse, "Click here to Browse for an existing entity file")
        '
        'btnCreate
        '
        Me.btnCreate.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnCreate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreate.Location = New System.Drawing.Point(272, 451)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(80, 25)
        Me.btnCreate.TabIndex = 4
        Me.btnCreate.Text = "       Create"
        Me.btnCreate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnCreate, "Click here to Create a new entity")
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(536, 451)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "       Exit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit")
        '
        'btnContinue
        '
        Me.btnContinue.Image = Global.My.Resources.Resources.Process
        Me.btnContinue.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContinue.Location = New System.Drawing.Point(443, 451)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(80, 25)
        Me.btnContinue.TabIndex = 5
        Me.btnContinue.Text = "       Continue"
        Me.btnContinue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnContinue, "Click here to work on the entity selected above")
        Me.ToolTip1.IsBalloon = True
        '
        'btnRestore
        '
        Me.btnRestore.Image = Global.My.Resources.Resources.Planner_Refresh
        Me.btnRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestore.Location = New System.Drawing.Point(443, 405)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(80, 25)
        Me.btnRestore.TabIndex = 2
        Me.btnRestore.Text = "       Restore"
        Me.btnRestore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnRestore, "Click here to restore from a backup(zip) file.")
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'ctxMenuList
        '
        Me.ctxMenuList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem7, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Continue"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "Browse"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "Create"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Text = "Remove"
        '
        'lblSelected
        '
        Me.lblSelected.Location = New System.Drawing.Point(274, 359)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(344, 38)
        Me.lblSelected.TabIndex = 8
        '
        'BWInternetChecker
        '
        Me.BWInternetChecker.WorkerSupportsCancellation = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(272, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(346, 45)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Please select an entity from the list below and click on the ""Continue"" button to " & _
            "open that file, or click on the ""Create"" button to create a new entity file."
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(536, 405)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 10
        Me.btnRemove.Text = "       Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(24, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(224, 8)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'FrmSelectEntity
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(629, 494)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.lblSelected)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.lstEntities)
        Me.Controls.Add(Me.lblWelcome)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelectEntity"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome to ElsaRex"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BWInternetChecker As System.ComponentModel.BackgroundWorker
End Class
