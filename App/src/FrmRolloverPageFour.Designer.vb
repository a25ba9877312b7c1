<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRolloverPageFour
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRolloverPageFour))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblProgressInfo = New System.Windows.Forms.Label
        Me.prbProgress = New System.Windows.Forms.ProgressBar
        Me.btnComplete = New System.Windows.Forms.Button
        Me.lblInfoThree = New System.Windows.Forms.Label
        Me.lblInfoTwo = New System.Windows.Forms.Label
        Me.lblInfoOne = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(788, 78)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(253, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Complete the rollover process"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblProgressInfo)
        Me.GroupBox3.Controls.Add(Me.prbProgress)
        Me.GroupBox3.Controls.Add(Me.btnComplete)
        Me.GroupBox3.Controls.Add(Me.lblInfoThree)
        Me.GroupBox3.Controls.Add(Me.lblInfoTwo)
        Me.GroupBox3.Controls.Add(Me.lblInfoOne)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(788, 385)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        '
        'lblProgressInfo
        '
        Me.lblProgressInfo.AutoSize = True
        Me.lblProgressInfo.Location = New System.Drawing.Point(341, 229)
        Me.lblProgressInfo.Name = "lblProgressInfo"
        Me.lblProgressInfo.Size = New System.Drawing.Size(49, 13)
        Me.lblProgressInfo.TabIndex = 6
        Me.lblProgressInfo.Text = "progress"
        Me.lblProgressInfo.Visible = False
        '
        'prbProgress
        '
        Me.prbProgress.Location = New System.Drawing.Point(344, 245)
        Me.prbProgress.Name = "prbProgress"
        Me.prbProgress.Size = New System.Drawing.Size(331, 12)
        Me.prbProgress.TabIndex = 5
        Me.prbProgress.Visible = False
        '
        'btnComplete
        '
        Me.btnComplete.Location = New System.Drawing.Point(344, 69)
        Me.btnComplete.Name = "btnComplete"
        Me.btnComplete.Size = New System.Drawing.Size(80, 25)
        Me.btnComplete.TabIndex = 4
        Me.btnComplete.Text = "Finalise"
        Me.btnComplete.UseVisualStyleBackColor = True
        '
        'lblInfoThree
        '
        Me.lblInfoThree.AutoSize = True
        Me.lblInfoThree.Location = New System.Drawing.Point(341, 175)
        Me.lblInfoThree.Name = "lblInfoThree"
        Me.lblInfoThree.Size = New System.Drawing.Size(334, 13)
        Me.lblInfoThree.TabIndex = 3
        Me.lblInfoThree.Text = "Please click on the button below to finalise the end of period rollover"
        Me.lblInfoThree.Visible = False
        '
        'lblInfoTwo
        '
        Me.lblInfoTwo.AutoSize = True
        Me.lblInfoTwo.Location = New System.Drawing.Point(341, 144)
        Me.lblInfoTwo.Name = "lblInfoTwo"
        Me.lblInfoTwo.Size = New System.Drawing.Size(334, 13)
        Me.lblInfoTwo.TabIndex = 2
        Me.lblInfoTwo.Text = "Please click on the button below to finalise the end of period rollover"
        Me.lblInfoTwo.Visible = False
        '
        'lblInfoOne
        '
        Me.lblInfoOne.AutoSize = True
        Me.lblInfoOne.Location = New System.Drawing.Point(341, 114)
        Me.lblInfoOne.Name = "lblInfoOne"
        Me.lblInfoOne.Size = New System.Drawing.Size(334, 13)
        Me.lblInfoOne.TabIndex = 1
        Me.lblInfoOne.Text = "Please click on the button below to finalise the end of period rollover"
        Me.lblInfoOne.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(334, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Please click on the button below to finalise the end of period rollover"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnBack)
        Me.GroupBox2.Controls.Add(Me.btnNext)
        Me.GroupBox2.Controls.Add(Me.btnCancel)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 449)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(788, 62)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'btnBack
        '
        Me.btnBack.Image = Global.My.Resources.Resources.Navigation_Green_Left
        Me.btnBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.Location = New System.Drawing.Point(18, 23)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(80, 25)
        Me.btnBack.TabIndex = 2
        Me.btnBack.Text = "       Back"
        Me.btnBack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Image = Global.My.Resources.Resources.Navigation_Green_Right
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.Location = New System.Drawing.Point(684, 23)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 25)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "Finish       "
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(344, 23)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FrmRolloverPageFour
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
        Me.Name = "FrmRolloverPageFour"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Complete Rollover"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfoThree As System.Windows.Forms.Label
    Friend WithEvents lblInfoTwo As System.Windows.Forms.Label
    Friend WithEvents lblInfoOne As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnComplete As System.Windows.Forms.Button
    Friend WithEvents prbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgressInfo As System.Windows.Forms.Label
End Class
