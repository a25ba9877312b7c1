Partial Public Class FrmActivation
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            If Not (BWInternetChecker Is Nothing) Then
                BWInternetChecker = Nothing
            End If
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents WebBrowserMI As System.Windows.Forms.WebBrowser
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BWInternetChecker As System.ComponentModel.BackgroundWorker
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblNoOfUses As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LnkLblActivateNow As System.Windows.Forms.LinkLabel
    Friend WithEvents LblExpiryDate As System.Windows.Forms.Label
    Friend WithEvents _LblActivationNotification As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmActivation))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.WebBrowserMI = New System.Windows.Forms.WebBrowser
        Me.lnkWeb = New System.Windows.Forms.LinkLabel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblWelcome = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.LnkLblActivateNow = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.BWInternetChecker = New System.ComponentModel.BackgroundWorker
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblNoOfUses = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LblExpiryDate = New System.Windows.Forms.Label
        Me._LblActivationNotification = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.lnkWeb)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(-8, -16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 474)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(27, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(221, 55)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.WebBrowserMI)
        Me.Panel1.Location = New System.Drawing.Point(24, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(224, 278)
        Me.Panel1.TabIndex = 4
        '
        'WebBrowserMI
        '
        Me.WebBrowserMI.Location = New System.Drawing.Point(-2, -2)
        Me.WebBrowserMI.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserMI.Name = "WebBrowserMI"
        Me.WebBrowserMI.ScriptErrorsSuppressed = True
        Me.WebBrowserMI.ScrollBarsEnabled = False
        Me.WebBrowserMI.Size = New System.Drawing.Size(226, 280)
        Me.WebBrowserMI.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.WebBrowserMI, "Attempting to connect to Manage Invest Online.")
        Me.WebBrowserMI.Url = New System.Uri("C:\Program Files\Microsoft Visual Studio 8\Common7\IDE\files\WebConnect.html", System.UriKind.Absolute)
        '
        'lnkWeb
        '
        Me.lnkWeb.Location = New System.Drawing.Point(32, 425)
        Me.lnkWeb.Name = "lnkWeb"
        Me.lnkWeb.Size = New System.Drawing.Size(216, 23)
        Me.lnkWeb.TabIndex = 0
        Me.lnkWeb.TabStop = True
        Me.lnkWeb.Text = "www.portfolio-online.example"
        Me.lnkWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lnkWeb, "Click here to visit our website")
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(24, 416)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(224, 8)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(24, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(224, 8)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'lblWelcome
        '
        Me.lblWelcome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcome.Location = New System.Drawing.Point(272, 33)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(100, 23)
        Me.lblWelcome.TabIndex = 1
        Me.lblWelcome.Text = "Congratulations!"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(530, 400)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from Manage Invest")
        '
        'btnContinue
        '
        Me.btnContinue.Image = Global.My.Resources.Resources.Navigation_Green_Right
        Me.btnContinue.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnContinue.Location = New System.Drawing.Point(442, 400)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(80, 25)
        Me.btnContinue.TabIndex = 1
        Me.btnContinue.Text = "Continue       "
        Me.btnContinue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnContinue, "Click here to continue to the entity selection screen")
        Me.ToolTip1.IsBalloon = True
        '
        'LnkLblActivateNow
        '
        Me.LnkLblActivateNow.AutoSize = True
        Me.LnkLblActivateNow.Location = New System.Drawing.Point(272, 326)
        Me.LnkLblActivateNow.Name = "LnkLblActivateNow"
        Me.LnkLblActivateNow.Size = New System.Drawing.Size(75, 13)
        Me.LnkLblActivateNow.TabIndex = 0
        Me.LnkLblActivateNow.TabStop = True
        Me.LnkLblActivateNow.Text = "Activate Now!"
        Me.ToolTip1.SetToolTip(Me.LnkLblActivateNow, "Click here to activate Manage Invest now")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(272, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(358, 31)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Congratulations on selecting Manage Invest. We hope that this package will make m" & _
            "anaging your portfolio both easy and enjoyable."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(272, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(358, 54)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(272, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Getting Started"
        '
        'BWInternetChecker
        '
        Me.BWInternetChecker.WorkerSupportsCancellation = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.My.Resources.Resources.warning
        Me.PictureBox2.Location = New System.Drawing.Point(275, 241)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(313, 250)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 23)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Product Activation"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(272, 287)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(344, 40)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "This product has not been activated yet. You can open this program another"
        '
        'LblNoOfUses
        '
        Me.LblNoOfUses.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNoOfUses.Location = New System.Drawing.Point(317, 301)
        Me.LblNoOfUses.Name = "LblNoOfUses"
        Me.LblNoOfUses.Size = New System.Drawing.Size(28, 13)
        Me.LblNoOfUses.TabIndex = 16
        Me.LblNoOfUses.Text = "48"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(343, 301)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = " times before "
        '
        'LblExpiryDate
        '
        Me.LblExpiryDate.AutoSize = True
        Me.LblExpiryDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblExpiryDate.Location = New System.Drawing.Point(413, 302)
        Me.LblExpiryDate.Name = "LblExpiryDate"
        Me.LblExpiryDate.Size = New System.Drawing.Size(36, 13)
        Me.LblExpiryDate.TabIndex = 19
        Me.LblExpiryDate.Text = "DATE"
        '
        '_LblActivationNotification
        '
        Me._LblActivationNotification.AutoSize = True
        Me._LblActivationNotification.Location = New System.Drawing.Point(335, 353)
        Me._LblActivationNotification.Name = "_LblActivationNotification"
        Me._LblActivationNotification.Size = New System.Drawing.Size(208, 26)
        Me._LblActivationNotification.TabIndex = 21
        Me._LblActivationNotification.Text = "Manage Invest has now been activated." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please click on the continue button bel" & _
            "ow."
        Me._LblActivationNotification.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(272, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(358, 54)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "If you would like help or assistance at any time, please press F1 to view the use" & _
            "r manual, log on to our user forums at www.portfolio-online.example, or contact us by em" & _
            "ail at info@portfolio-online.example."
        '
        'FrmActivation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(632, 441)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me._LblActivationNotification)
        Me.Controls.Add(Me.LblExpiryDate)
        Me.Controls.Add(Me.LnkLblActivateNow)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblNoOfUses)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblWelcome)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmActivation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome to Manage Invest"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
