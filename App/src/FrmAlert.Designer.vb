<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAlert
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAlert))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblHead = New System.Windows.Forms.Label
        Me.LblDetail = New System.Windows.Forms.Label
        Me.LblAlertType = New System.Windows.Forms.Label
        Me.LnkCancelAll = New System.Windows.Forms.LinkLabel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Image = Global.My.Resources.Resources.Symbol_Check
        Me.OK_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OK_Button.Location = New System.Drawing.Point(15, 112)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(199, 24)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK, remind me later"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.Cancel_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cancel_Button.Location = New System.Drawing.Point(220, 112)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(200, 24)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel, don't remind me again"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.My.Resources.Resources.Alert_Information
        Me.PictureBox1.Location = New System.Drawing.Point(13, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(78, 77)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblHead
        '
        Me.lblHead.Location = New System.Drawing.Point(100, 39)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.Size = New System.Drawing.Size(323, 30)
        Me.lblHead.TabIndex = 2
        '
        'LblDetail
        '
        Me.LblDetail.Location = New System.Drawing.Point(100, 75)
        Me.LblDetail.Name = "LblDetail"
        Me.LblDetail.Size = New System.Drawing.Size(323, 33)
        Me.LblDetail.TabIndex = 3
        '
        'LblAlertType
        '
        Me.LblAlertType.AutoSize = True
        Me.LblAlertType.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAlertType.Location = New System.Drawing.Point(100, 12)
        Me.LblAlertType.Name = "LblAlertType"
        Me.LblAlertType.Size = New System.Drawing.Size(85, 18)
        Me.LblAlertType.TabIndex = 4
        Me.LblAlertType.Text = "High Alert!"
        '
        'LnkCancelAll
        '
        Me.LnkCancelAll.AutoSize = True
        Me.LnkCancelAll.Location = New System.Drawing.Point(240, 140)
        Me.LnkCancelAll.Name = "LnkCancelAll"
        Me.LnkCancelAll.Size = New System.Drawing.Size(158, 13)
        Me.LnkCancelAll.TabIndex = 5
        Me.LnkCancelAll.TabStop = True
        Me.LnkCancelAll.Text = "Cancel all alerts on all watchlists"
        '
        'FrmAlert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 160)
        Me.ControlBox = False
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.LnkCancelAll)
        Me.Controls.Add(Me.LblAlertType)
        Me.Controls.Add(Me.LblDetail)
        Me.Controls.Add(Me.lblHead)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAlert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Watchlist"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblHead As System.Windows.Forms.Label
    Friend WithEvents LblDetail As System.Windows.Forms.Label
    Friend WithEvents LblAlertType As System.Windows.Forms.Label
    Friend WithEvents LnkCancelAll As System.Windows.Forms.LinkLabel
End Class
