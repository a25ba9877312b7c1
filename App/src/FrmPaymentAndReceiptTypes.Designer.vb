Partial Public Class FrmPaymentAndReceiptTypes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents grpPaymentTypes As System.Windows.Forms.GroupBox
    Friend WithEvents grpReceiptTypes As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNewPaymentType As System.Windows.Forms.TextBox
    Friend WithEvents lstPaymentTypes As System.Windows.Forms.ListBox
    Friend WithEvents cmdAddNewPayment As System.Windows.Forms.Button
    Friend WithEvents cmdRemovePaymentType As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdRemoveReceiptType As System.Windows.Forms.Button
    Friend WithEvents cmdAddNewReceiptType As System.Windows.Forms.Button
    Friend WithEvents lstReceiptTypes As System.Windows.Forms.ListBox
    Friend WithEvents txtNewReceiptType As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPaymentAndReceiptTypes))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpPaymentTypes = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdRemovePaymentType = New System.Windows.Forms.Button
        Me.cmdAddNewPayment = New System.Windows.Forms.Button
        Me.lstPaymentTypes = New System.Windows.Forms.ListBox
        Me.txtNewPaymentType = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpReceiptTypes = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdRemoveReceiptType = New System.Windows.Forms.Button
        Me.cmdAddNewReceiptType = New System.Windows.Forms.Button
        Me.lstReceiptTypes = New System.Windows.Forms.ListBox
        Me.txtNewReceiptType = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.grpPaymentTypes.SuspendLayout()
        Me.grpReceiptTypes.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 70)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(496, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Payment and Receipt Types"
        '
        'grpPaymentTypes
        '
        Me.grpPaymentTypes.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpPaymentTypes.Controls.Add(Me.Label4)
        Me.grpPaymentTypes.Controls.Add(Me.cmdRemovePaymentType)
        Me.grpPaymentTypes.Controls.Add(Me.cmdAddNewPayment)
        Me.grpPaymentTypes.Controls.Add(Me.lstPaymentTypes)
        Me.grpPaymentTypes.Controls.Add(Me.txtNewPaymentType)
        Me.grpPaymentTypes.Controls.Add(Me.Label2)
        Me.grpPaymentTypes.Location = New System.Drawing.Point(8, 64)
        Me.grpPaymentTypes.Name = "grpPaymentTypes"
        Me.grpPaymentTypes.Size = New System.Drawing.Size(288, 400)
        Me.grpPaymentTypes.TabIndex = 0
        Me.grpPaymentTypes.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 23)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "New:  *"
        '
        'cmdRemovePaymentType
        '
        Me.cmdRemovePaymentType.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.cmdRemovePaymentType.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRemovePaymentType.Location = New System.Drawing.Point(192, 360)
        Me.cmdRemovePaymentType.Name = "cmdRemovePaymentType"
        Me.cmdRemovePaymentType.Size = New System.Drawing.Size(80, 25)
        Me.cmdRemovePaymentType.TabIndex = 3
        Me.cmdRemovePaymentType.Text = "       Remove"
        Me.cmdRemovePaymentType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.cmdRemovePaymentType, "Click here to remove the selected Payment Type")
        '
        'cmdAddNewPayment
        '
        Me.cmdAddNewPayment.Image = Global.My.Resources.Resources.Symbol_Add
        Me.cmdAddNewPayment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddNewPayment.Location = New System.Drawing.Point(192, 45)
        Me.cmdAddNewPayment.Name = "cmdAddNewPayment"
        Me.cmdAddNewPayment.Size = New System.Drawing.Size(80, 25)
        Me.cmdAddNewPayment.TabIndex = 1
        Me.cmdAddNewPayment.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.cmdAddNewPayment, "Click here to add the new Payment Type")
        '
        'lstPaymentTypes
        '
        Me.lstPaymentTypes.Location = New System.Drawing.Point(16, 88)
        Me.lstPaymentTypes.Name = "lstPaymentTypes"
        Me.lstPaymentTypes.Size = New System.Drawing.Size(256, 264)
        Me.lstPaymentTypes.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.lstPaymentTypes, "This is a list of the currently available Payment Types in this Entity")
        '
        'txtNewPaymentType
        '
        Me.txtNewPaymentType.Location = New System.Drawing.Point(72, 48)
        Me.txtNewPaymentType.Name = "txtNewPaymentType"
        Me.txtNewPaymentType.Size = New System.Drawing.Size(112, 21)
        Me.txtNewPaymentType.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNewPaymentType, "Enter the name of the new Payment Type you wish to add")
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Payment Types"
        '
        'grpReceiptTypes
        '
        Me.grpReceiptTypes.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpReceiptTypes.Controls.Add(Me.Label5)
        Me.grpReceiptTypes.Controls.Add(Me.cmdRemoveReceiptType)
        Me.grpReceiptTypes.Controls.Add(Me.cmdAddNewReceiptType)
        Me.grpReceiptTypes.Controls.Add(Me.lstReceiptTypes)
        Me.grpReceiptTypes.Controls.Add(Me.txtNewReceiptType)
        Me.grpReceiptTypes.Controls.Add(Me.Label3)
        Me.grpReceiptTypes.Location = New System.Drawing.Point(304, 64)
        Me.grpReceiptTypes.Name = "grpReceiptTypes"
        Me.grpReceiptTypes.Size = New System.Drawing.Size(288, 400)
        Me.grpReceiptTypes.TabIndex = 1
        Me.grpReceiptTypes.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 23)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "New:  *"
        '
        'cmdRemoveReceiptType
        '
        Me.cmdRemoveReceiptType.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.cmdRemoveReceiptType.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRemoveReceiptType.Location = New System.Drawing.Point(191, 360)
        Me.cmdRemoveReceiptType.Name = "cmdRemoveReceiptType"
        Me.cmdRemoveReceiptType.Size = New System.Drawing.Size(80, 25)
        Me.cmdRemoveReceiptType.TabIndex = 3
        Me.cmdRemoveReceiptType.Text = "       Remove"
        Me.cmdRemoveReceiptType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.cmdRemoveReceiptType, "Click here to remove the selected Receipt Type")
        '
        'cmdAddNewReceiptType
        '
        Me.cmdAddNewReceiptType.Image = Global.My.Resources.Resources.Symbol_Add
        Me.cmdAddNewReceiptType.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddNewReceiptType.Location = New System.Drawing.Point(191, 45)
        Me.cmdAddNewReceiptType.Name = "cmdAddNewReceiptType"
        Me.cmdAddNewReceiptType.Size = New System.Drawing.Size(80, 25)
        Me.cmdAddNewReceiptType.TabIndex = 1
        Me.cmdAddNewReceiptType.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.cmdAddNewReceiptType, "Click here to add the new Receipt Type")
        '
        'lstReceiptTypes
        '
        Me.lstReceiptTypes.Location = New System.Drawing.Point(15, 88)
        Me.lstReceiptTypes.Name = "lstReceiptTypes"
        Me.lstReceiptTypes.Size = New System.Drawing.Size(256, 264)
        Me.lstReceiptTypes.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.lstReceiptTypes, "This is a list of the currently available Receipt Types in this Entity")
        '
        'txtNewReceiptType
        '
        Me.txtNewReceiptType.Location = New System.Drawing.Point(71, 48)
        Me.txtNewReceiptType.Name = "txtNewReceiptType"
        Me.txtNewReceiptType.Size = New System.Drawing.Size(112, 21)
        Me.txtNewReceiptType.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNewReceiptType, "Enter the name of the new Receipt Type you wish to add")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Receipt Types"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.cmdExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 464)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(584, 56)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(401, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'cmdExit
        '
        Me.cmdExit.Image = Global.My.Resources.Resources.Logout
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(487, 20)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 25)
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "Exit"
        '
        'FrmPaymentAndReceiptTypes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(600, 526)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpReceiptTypes)
        Me.Controls.Add(Me.grpPaymentTypes)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmPaymentAndReceiptTypes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment and Receipt Types"
        Me.GroupBox1.ResumeLayout(False)
        Me.grpPaymentTypes.ResumeLayout(False)
        Me.grpPaymentTypes.PerformLayout()
        Me.grpReceiptTypes.ResumeLayout(False)
        Me.grpReceiptTypes.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
