Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents StspStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents lblFileName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents prgFileDownload As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LblProgressText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblDate As System.Windows.Forms.ToolStripStatusLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.StspStatus = New System.Windows.Forms.StatusStrip
        Me.lblFileName = New System.Windows.Forms.ToolStripStatusLabel
        Me.prgFileDownload = New System.Windows.Forms.ToolStripProgressBar
        Me.LblProgressText = New System.Windows.Forms.ToolStripStatusLabel
        Me.LblDate = New System.Windows.Forms.ToolStripStatusLabel
        Me.StspStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'StspStatus
        '
        Me.StspStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblFileName, Me.prgFileDownload, Me.LblProgressText, Me.LblDate})
        Me.StspStatus.Location = New System.Drawing.Point(0, 478)
        Me.StspStatus.Name = "StspStatus"
        Me.StspStatus.Size = New System.Drawing.Size(910, 22)
        Me.StspStatus.TabIndex = 3
        Me.StspStatus.Text = "StatusStrip1"
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = False
        Me.lblFileName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblFileName.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(4, 17)
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prgFileDownload
        '
        Me.prgFileDownload.AutoSize = False
        Me.prgFileDownload.Name = "prgFileDownload"
        Me.prgFileDownload.Size = New System.Drawing.Size(100, 16)
        Me.prgFileDownload.Step = 1
        Me.prgFileDownload.Visible = False
        '
        'LblProgressText
        '
        Me.LblProgressText.AutoSize = False
        Me.LblProgressText.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.LblProgressText.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.LblProgressText.Name = "LblProgressText"
        Me.LblProgressText.Size = New System.Drawing.Size(0, 17)
        Me.LblProgressText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDate
        '
        Me.LblDate.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.LblDate.Name = "LblDate"
        Me.LblDate.Size = New System.Drawing.Size(0, 17)
        Me.LblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(910, 500)
        Me.Controls.Add(Me.StspStatus)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Invest"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StspStatus.ResumeLayout(False)
        Me.StspStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
