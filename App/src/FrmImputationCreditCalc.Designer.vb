<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImputationCreditCalc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImputationCreditCalc))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbxImputationCredit = New CurrencyBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtxCorporateTaxRate = New DecimalTextBox()
        Me.dtxPercentFranked = New DecimalTextBox()
        Me.cbxAmountReceived = New CurrencyBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblError = New System.Windows.Forms.Label()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 70)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Imputation Credit Calculator"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnOk)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 226)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(323, 60)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(152, 21)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 25)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.btnOk, "Click here to close this screen and carry the value back to the previous screen")
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(237, 21)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to close the imputation credit calculator")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbxImputationCredit)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.dtxCorporateTaxRate)
        Me.GroupBox3.Controls.Add(Me.dtxPercentFranked)
        Me.GroupBox3.Controls.Add(Me.cbxAmountReceived)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.lblError)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(323, 154)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'cbxImputationCredit
        '
        Me.cbxImputationCredit.DecimalPlaces = 2
        Me.cbxImputationCredit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxImputationCredit.EnforceDecimalPlaces = False
        Me.cbxImputationCredit.Location = New System.Drawing.Point(132, 118)
        Me.cbxImputationCredit.Name = "cbxImputationCredit"
        Me.cbxImputationCredit.ReadOnly = True
        Me.cbxImputationCredit.Size = New System.Drawing.Size(100, 21)
        Me.cbxImputationCredit.TabIndex = 4
        Me.cbxImputationCredit.Text = "$ 0.00"
        Me.cbxImputationCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxImputationCredit, "This is the amount of the imputation credit based on the information entered above")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Imputation Credit:"
        '
        'dtxCorporateTaxRate
        '
        Me.dtxCorporateTaxRate.DecimalPlaces = 2
        Me.dtxCorporateTaxRate.EnforceDecimalPlaces = False
        Me.dtxCorporateTaxRate.Location = New System.Drawing.Point(132, 71)
        Me.dtxCorporateTaxRate.Name = "dtxCorporateTaxRate"
        Me.dtxCorporateTaxRate.Size = New System.Drawing.Size(100, 21)
        Me.dtxCorporateTaxRate.TabIndex = 2
        Me.dtxCorporateTaxRate.Text = "0.00"
        Me.dtxCorporateTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.dtxCorporateTaxRate, "Enter the corporate tax rate")
        '
        'dtxPercentFranked
        '
        Me.dtxPercentFranked.DecimalPlaces = 2
        Me.dtxPercentFranked.EnforceDecimalPlaces = False
        Me.dtxPercentFranked.Location = New System.Drawing.Point(132, 42)
        Me.dtxPercentFranked.Name = "dtxPercentFranked"
        Me.dtxPercentFranked.Size = New System.Drawing.Size(100, 21)
        Me.dtxPercentFranked.TabIndex = 1
        Me.dtxPercentFranked.Text = "0.00"
        Me.dtxPercentFranked.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.dtxPercentFranked, "Enter the franking percentage to apply")
        '
        'cbxAmountReceived
        '
        Me.cbxAmountReceived.DecimalPlaces = 2
        Me.cbxAmountReceived.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAmountReceived.EnforceDecimalPlaces = False
        Me.cbxAmountReceived.Location = New System.Drawing.Point(132, 16)
        Me.cbxAmountReceived.Name = "cbxAmountReceived"
        Me.cbxAmountReceived.Size = New System.Drawing.Size(100, 21)
        Me.cbxAmountReceived.TabIndex = 0
        Me.cbxAmountReceived.Text = "$ 0.00"
        Me.cbxAmountReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxAmountReceived, "Enter the total amount of the dividend or distribution received")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Corporate Tax Rate:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Percent Franked:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Amount Received:"
        '
        'lblError
        '
        Me.lblError.Location = New System.Drawing.Point(154, 118)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(78, 21)
        Me.lblError.TabIndex = 7
        Me.lblError.Text = "n/a"
        Me.ToolTip1.SetToolTip(Me.lblError, "The data entered does not yield a result")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmImputationCreditCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 293)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmImputationCreditCalc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imputation Credit Calculator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxAmountReceived As CurrencyBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtxPercentFranked As DecimalTextBox
    Friend WithEvents dtxCorporateTaxRate As DecimalTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cbxImputationCredit As CurrencyBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents lblError As System.Windows.Forms.Label
End Class
