<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRolloverPageOne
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRolloverPageOne))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblPleaseCheck = New System.Windows.Forms.Label
        Me.txtProblems = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtcNextPeriodEnd = New DateControl
        Me.dtcNextPeriodStart = New DateControl
        Me.dtcCurrentPeriodEnd = New DateControl
        Me.dtcCurrentPeriodStart = New DateControl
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
        Me.GroupBox1.Size = New System.Drawing.Size(788, 78)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Welcome to the rollover wizard!"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnNext)
        Me.GroupBox2.Controls.Add(Me.btnCancel)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 457)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(788, 54)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Image = Global.My.Resources.Resources.Navigation_Green_Right
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.Location = New System.Drawing.Point(684, 20)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 25)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "Next       "
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(344, 20)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblPleaseCheck)
        Me.GroupBox3.Controls.Add(Me.txtProblems)
        Me.GroupBox3.Controls.Add(Me.dtcNextPeriodEnd)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.dtcNextPeriodStart)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.dtcCurrentPeriodEnd)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.dtcCurrentPeriodStart)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(788, 393)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'lblPleaseCheck
        '
        Me.lblPleaseCheck.AutoSize = True
        Me.lblPleaseCheck.Location = New System.Drawing.Point(174, 223)
        Me.lblPleaseCheck.Name = "lblPleaseCheck"
        Me.lblPleaseCheck.Size = New System.Drawing.Size(164, 13)
        Me.lblPleaseCheck.TabIndex = 15
        Me.lblPleaseCheck.Text = "Please check the following items:"
        Me.lblPleaseCheck.Visible = False
        '
        'txtProblems
        '
        Me.txtProblems.Location = New System.Drawing.Point(174, 239)
        Me.txtProblems.Multiline = True
        Me.txtProblems.Name = "txtProblems"
        Me.txtProblems.ReadOnly = True
        Me.txtProblems.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProblems.Size = New System.Drawing.Size(420, 146)
        Me.txtProblems.TabIndex = 14
        Me.txtProblems.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(451, 194)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "to:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(174, 194)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Next period date range:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(451, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "to:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(174, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Current period date range:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(180, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(271, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "- process adjustments to capital gains where applicable"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(180, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(364, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "- revalue all assets for at least the first and last day of this financial period"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(180, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(393, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "- process depreciation for all physical assets up to the end of the financial per" & _
            "iod"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(428, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Before proceeding please check and make sure that your have done all of the follo" & _
            "wing:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(171, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(313, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Welcome to the end of financial period rollover wizard."
        '
        'dtcNextPeriodEnd
        '
        Me.dtcNextPeriodEnd.DateValue = New Date(CType(0, Long))
        Me.dtcNextPeriodEnd.Location = New System.Drawing.Point(478, 191)
        Me.dtcNextPeriodEnd.Name = "dtcNextPeriodEnd"
        Me.dtcNextPeriodEnd.ReadOnly = False
        Me.dtcNextPeriodEnd.SeparatorCharacter = "/"
        Me.dtcNextPeriodEnd.Size = New System.Drawing.Size(128, 24)
        Me.dtcNextPeriodEnd.TabIndex = 12
        Me.dtcNextPeriodEnd.ToolTipText = ""
        '
        'dtcNextPeriodStart
        '
        Me.dtcNextPeriodStart.DateValue = New Date(CType(0, Long))
        Me.dtcNextPeriodStart.Location = New System.Drawing.Point(317, 191)
        Me.dtcNextPeriodStart.Name = "dtcNextPeriodStart"
        Me.dtcNextPeriodStart.ReadOnly = False
        Me.dtcNextPeriodStart.SeparatorCharacter = "/"
        Me.dtcNextPeriodStart.Size = New System.Drawing.Size(128, 24)
        Me.dtcNextPeriodStart.TabIndex = 10
        Me.dtcNextPeriodStart.ToolTipText = ""
        '
        'dtcCurrentPeriodEnd
        '
        Me.dtcCurrentPeriodEnd.DateValue = New Date(CType(0, Long))
        Me.dtcCurrentPeriodEnd.Enabled = False
        Me.dtcCurrentPeriodEnd.Location = New System.Drawing.Point(478, 164)
        Me.dtcCurrentPeriodEnd.Name = "dtcCurrentPeriodEnd"
        Me.dtcCurrentPeriodEnd.ReadOnly = True
        Me.dtcCurrentPeriodEnd.SeparatorCharacter = "/"
        Me.dtcCurrentPeriodEnd.Size = New System.Drawing.Size(128, 24)
        Me.dtcCurrentPeriodEnd.TabIndex = 8
        Me.dtcCurrentPeriodEnd.ToolTipText = ""
        '
        'dtcCurrentPeriodStart
        '
        Me.dtcCurrentPeriodStart.DateValue = New Date(CType(0, Long))
        Me.dtcCurrentPeriodStart.Enabled = False
        Me.dtcCurrentPeriodStart.Location = New System.Drawing.Point(317, 164)
        Me.dtcCurrentPeriodStart.Name = "dtcCurrentPeriodStart"
        Me.dtcCurrentPeriodStart.ReadOnly = True
        Me.dtcCurrentPeriodStart.SeparatorCharacter = "/"
        Me.dtcCurrentPeriodStart.Size = New System.Drawing.Size(128, 24)
        Me.dtcCurrentPeriodStart.TabIndex = 6
        Me.dtcCurrentPeriodStart.ToolTipText = ""
        '
        'FrmRolloverPageOne
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 516)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRolloverPageOne"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "End of financial period rollover"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtcNextPeriodEnd As DateControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtcNextPeriodStart As DateControl
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtcCurrentPeriodEnd As DateControl
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtcCurrentPeriodStart As DateControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblPleaseCheck As System.Windows.Forms.Label
    Friend WithEvents txtProblems As System.Windows.Forms.TextBox
End Class
