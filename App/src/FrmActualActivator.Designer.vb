<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmActualActivator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmActualActivator))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._LblProductActivation = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BttnActivate = New System.Windows.Forms.Button
        Me.BttnExit = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtOverrideCode = New System.Windows.Forms.TextBox
        Me._DcExpDate = New DateControl
        Me._lblExpDate = New System.Windows.Forms.Label
        Me._lblOcode = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._TxbEmailAddress = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._UserIDTbx = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me._LblProductActivation)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 64)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "  Register and activate your product."
        '
        '_LblProductActivation
        '
        Me._LblProductActivation.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblProductActivation.Location = New System.Drawing.Point(13, 17)
        Me._LblProductActivation.Name = "_LblProductActivation"
        Me._LblProductActivation.Size = New System.Drawing.Size(392, 23)
        Me._LblProductActivation.TabIndex = 1
        Me._LblProductActivation.Text = "Product Activation"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BttnActivate)
        Me.GroupBox3.Controls.Add(Me.BttnExit)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(519, 57)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'BttnActivate
        '
        Me.BttnActivate.Image = Global.My.Resources.Resources.Download_Secured
        Me.BttnActivate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnActivate.Location = New System.Drawing.Point(299, 22)
        Me.BttnActivate.Name = "BttnActivate"
        Me.BttnActivate.Size = New System.Drawing.Size(84, 25)
        Me.BttnActivate.TabIndex = 0
        Me.BttnActivate.Text = "       Activate"
        Me.BttnActivate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.BttnActivate, "Click here to activate now. The software will check your details." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This process may take a minute.")
        '
        'BttnExit
        '
        Me.BttnExit.Image = Global.My.Resources.Resources.Logout
        Me.BttnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnExit.Location = New System.Drawing.Point(412, 22)
        Me.BttnExit.Name = "BttnExit"
        Me.BttnExit.Size = New System.Drawing.Size(85, 25)
        Me.BttnExit.TabIndex = 1
        Me.BttnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.BttnExit, "Click here to exit from this screen")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtOverrideCode)
        Me.GroupBox2.Controls.Add(Me._DcExpDate)
        Me.GroupBox2.Controls.Add(Me._lblExpDate)
        Me.GroupBox2.Controls.Add(Me._lblOcode)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me._TxbEmailAddress)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me._UserIDTbx)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 57)
        Me.GroupBox2.MaximumSize = New System.Drawing.Size(519, 209)
        Me.GroupBox2.MinimumSize = New System.Drawing.Size(519, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 209)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'txtOverrideCode
        '
        Me.txtOverrideCode.Location = New System.Drawing.Point(178, 131)
        Me.txtOverrideCode.Name = "txtOverrideCode"
        Me.txtOverrideCode.Size = New System.Drawing.Size(172, 20)
        Me.txtOverrideCode.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtOverrideCode, "Please enter the override code if one has been provided for you")
        Me.txtOverrideCode.Visible = False
        '
        '_DcExpDate
        '
        Me._DcExpDate.DateValue = New Date(0)
        Me._DcExpDate.Location = New System.Drawing.Point(178, 161)
        Me._DcExpDate.Name = "_DcExpDate"
        Me._DcExpDate.ReadOnly = False
        Me._DcExpDate.SeparatorCharacter = "/"
        Me._DcExpDate.Size = New System.Drawing.Size(128, 24)
        Me._DcExpDate.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me._DcExpDate, "Please enter the date of your purchase of ElsaRex")
        Me._DcExpDate.ToolTipText = ""
        Me._DcExpDate.Visible = False
        '
        '_lblExpDate
        '
        Me._lblExpDate.AutoSize = True
        Me._lblExpDate.Location = New System.Drawing.Point(77, 161)
        Me._lblExpDate.Name = "_lblExpDate"
        Me._lblExpDate.Size = New System.Drawing.Size(57, 13)
        Me._lblExpDate.TabIndex = 17
        Me._lblExpDate.Text = "Sale Date:"
        Me._lblExpDate.Visible = False
        '
        '_lblOcode
        '
        Me._lblOcode.AutoSize = True
        Me._lblOcode.Location = New System.Drawing.Point(77, 134)
        Me._lblOcode.Name = "_lblOcode"
        Me._lblOcode.Size = New System.Drawing.Size(78, 13)
        Me._lblOcode.TabIndex = 15
        Me._lblOcode.Text = "Override Code:"
        Me._lblOcode.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(21, 15)
        Me.Label5.MaximumSize = New System.Drawing.Size(450, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(438, 26)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Enter your details to connect and activate your product. These details were email" & _
            "ed to your email account on receipt of your purchase."
        '
        '_TxbEmailAddress
        '
        Me._TxbEmailAddress.Location = New System.Drawing.Point(178, 100)
        Me._TxbEmailAddress.Name = "_TxbEmailAddress"
        Me._TxbEmailAddress.Size = New System.Drawing.Size(172, 20)
        Me._TxbEmailAddress.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me._TxbEmailAddress, "Please enter the email address you used to sign up to ElsaRex")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(77, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Email address:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(77, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Customer Number:"
        '
        '_UserIDTbx
        '
        Me._UserIDTbx.Location = New System.Drawing.Point(178, 72)
        Me._UserIDTbx.Name = "_UserIDTbx"
        Me._UserIDTbx.Size = New System.Drawing.Size(172, 20)
        Me._UserIDTbx.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me._UserIDTbx, "Please enter your customer number assinged to you by ElsaRex")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmActualActivator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 341)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(547, 375)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(547, 375)
        Me.Name = "FrmActualActivator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents _LblProductActivation As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents BttnActivate As System.Windows.Forms.Button
  Friend WithEvents BttnExit As System.Windows.Forms.Button
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents _TxbEmailAddress As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents _UserIDTbx As System.Windows.Forms.TextBox
  Friend WithEvents _DcExpDate As DateControl
  Friend WithEvents _lblExpDate As System.Windows.Forms.Label
  Friend WithEvents _lblOcode As System.Windows.Forms.Label
  Friend WithEvents txtOverrideCode As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
End Class
