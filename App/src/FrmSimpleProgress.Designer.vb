Partial Class FrmSimpleProgress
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSimpleProgress))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblMajorTask = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblMinorTask = New System.Windows.Forms.Label
        Me._ProgressBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblMajorTask)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.UseWaitCursor = True
        '
        'lblMajorTask
        '
        Me.lblMajorTask.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMajorTask.Location = New System.Drawing.Point(8, 32)
        Me.lblMajorTask.Name = "lblMajorTask"
        Me.lblMajorTask.Size = New System.Drawing.Size(409, 23)
        Me.lblMajorTask.TabIndex = 0
        Me.lblMajorTask.UseWaitCursor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblMinorTask)
        Me.GroupBox3.Controls.Add(Me._ProgressBar)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(431, 120)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.UseWaitCursor = True
        '
        'lblMinorTask
        '
        Me.lblMinorTask.Location = New System.Drawing.Point(11, 24)
        Me.lblMinorTask.Name = "lblMinorTask"
        Me.lblMinorTask.Size = New System.Drawing.Size(409, 61)
        Me.lblMinorTask.TabIndex = 1
        Me.lblMinorTask.UseWaitCursor = True
        '
        '_ProgressBar
        '
        Me._ProgressBar.Location = New System.Drawing.Point(11, 88)
        Me._ProgressBar.Minimum = 1
        Me._ProgressBar.Name = "_ProgressBar"
        Me._ProgressBar.Size = New System.Drawing.Size(409, 18)
        Me._ProgressBar.TabIndex = 0
        Me._ProgressBar.UseWaitCursor = True
        Me._ProgressBar.Value = 1
        '
        'FrmSimpleProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(446, 190)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSimpleProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Progress"
        Me.UseWaitCursor = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMajorTask As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMinorTask As System.Windows.Forms.Label
    Friend WithEvents _ProgressBar As System.Windows.Forms.ProgressBar
End Class
