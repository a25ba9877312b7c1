Partial Class FrmReportProgress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblMajorTask = New System.Windows.Forms.Label
        Me.LblReportName = New System.Windows.Forms.Label
        Me.LblMessage = New System.Windows.Forms.Label
        Me.PrbWait = New System.Windows.Forms.ProgressBar
        Me.LnkCancel = New System.Windows.Forms.LinkLabel
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.LblReportName)
        Me.GroupBox1.Controls.Add(Me.LblMajorTask)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LblMajorTask
        '
        Me.LblMajorTask.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMajorTask.Location = New System.Drawing.Point(8, 24)
        Me.LblMajorTask.Name = "LblMajorTask"
        Me.LblMajorTask.Size = New System.Drawing.Size(334, 23)
        Me.LblMajorTask.TabIndex = 0
        '
        'LblReportName
        '
        Me.LblReportName.Location = New System.Drawing.Point(8, 50)
        Me.LblReportName.Name = "LblReportName"
        Me.LblReportName.Size = New System.Drawing.Size(334, 20)
        Me.LblReportName.TabIndex = 1
        '
        'LblMessage
        '
        Me.LblMessage.Location = New System.Drawing.Point(8, 78)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(350, 24)
        Me.LblMessage.TabIndex = 1
        Me.LblMessage.Text = "Please wait..."
        Me.LblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrbWait
        '
        Me.PrbWait.Location = New System.Drawing.Point(8, 104)
        Me.PrbWait.Name = "PrbWait"
        Me.PrbWait.Size = New System.Drawing.Size(350, 20)
        Me.PrbWait.TabIndex = 2
        '
        'LnkCancel
        '
        Me.LnkCancel.Location = New System.Drawing.Point(214, 132)
        Me.LnkCancel.Name = "LnkCancel"
        Me.LnkCancel.Size = New System.Drawing.Size(144, 16)
        Me.LnkCancel.TabIndex = 3
        Me.LnkCancel.TabStop = True
        Me.LnkCancel.Text = "Cancel"
        Me.LnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmReportProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(366, 156)
        Me.ControlBox = False
        Me.Controls.Add(Me.LnkCancel)
        Me.Controls.Add(Me.PrbWait)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmReportProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please wait..."
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblMajorTask As System.Windows.Forms.Label
    Friend WithEvents LblReportName As System.Windows.Forms.Label
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents PrbWait As System.Windows.Forms.ProgressBar
    Friend WithEvents LnkCancel As System.Windows.Forms.LinkLabel
End Class
