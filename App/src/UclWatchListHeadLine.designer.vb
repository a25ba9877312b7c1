<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclWatchListHeadLine
    Inherits System.Windows.Forms.UserControl

    'Usercontrol overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblLow = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblHigh = New System.Windows.Forms.Label()
        Me.LblChangePercentage = New System.Windows.Forms.Label()
        Me.LblLast = New System.Windows.Forms.Label()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.LblVolume = New System.Windows.Forms.Label()
        Me.LblOpen = New System.Windows.Forms.Label()
        Me.lblRemove = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 12
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblChangePercentage, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLast, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblCode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblVolume, 10, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLow, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblHigh, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblOpen, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRemove, 11, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1000, 30)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(715, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 28)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "News"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(636, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 28)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Chart"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(557, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 28)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Low Alert"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLow
        '
        Me.lblLow.AutoSize = True
        Me.lblLow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLow.Location = New System.Drawing.Point(478, 1)
        Me.lblLow.Name = "lblLow"
        Me.lblLow.Size = New System.Drawing.Size(72, 28)
        Me.lblLow.TabIndex = 8
        Me.lblLow.Text = "Low"
        Me.lblLow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(399, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 28)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "High Alert"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblHigh
        '
        Me.LblHigh.AutoSize = True
        Me.LblHigh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblHigh.Location = New System.Drawing.Point(320, 1)
        Me.LblHigh.Name = "LblHigh"
        Me.LblHigh.Size = New System.Drawing.Size(72, 28)
        Me.LblHigh.TabIndex = 3
        Me.LblHigh.Text = "High"
        Me.LblHigh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblChangePercentage
        '
        Me.LblChangePercentage.AutoSize = True
        Me.LblChangePercentage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblChangePercentage.Location = New System.Drawing.Point(162, 1)
        Me.LblChangePercentage.Name = "LblChangePercentage"
        Me.LblChangePercentage.Size = New System.Drawing.Size(72, 28)
        Me.LblChangePercentage.TabIndex = 2
        Me.LblChangePercentage.Text = "% +/-"
        Me.LblChangePercentage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLast
        '
        Me.LblLast.AutoSize = True
        Me.LblLast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLast.Location = New System.Drawing.Point(83, 1)
        Me.LblLast.Name = "LblLast"
        Me.LblLast.Size = New System.Drawing.Size(72, 28)
        Me.LblLast.TabIndex = 1
        Me.LblLast.Text = "Last"
        Me.LblLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCode
        '
        Me.LblCode.AutoSize = True
        Me.LblCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCode.Location = New System.Drawing.Point(4, 1)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(72, 28)
        Me.LblCode.TabIndex = 0
        Me.LblCode.Text = "Code"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblVolume
        '
        Me.LblVolume.AutoSize = True
        Me.LblVolume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblVolume.Location = New System.Drawing.Point(794, 1)
        Me.LblVolume.Name = "LblVolume"
        Me.LblVolume.Size = New System.Drawing.Size(112, 28)
        Me.LblVolume.TabIndex = 13
        Me.LblVolume.Text = "Volume"
        Me.LblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOpen
        '
        Me.LblOpen.AutoSize = True
        Me.LblOpen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblOpen.Location = New System.Drawing.Point(241, 1)
        Me.LblOpen.Name = "LblOpen"
        Me.LblOpen.Size = New System.Drawing.Size(72, 28)
        Me.LblOpen.TabIndex = 14
        Me.LblOpen.Text = "Open"
        Me.LblOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRemove
        '
        Me.lblRemove.AutoSize = True
        Me.lblRemove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRemove.Location = New System.Drawing.Point(913, 1)
        Me.lblRemove.Name = "lblRemove"
        Me.lblRemove.Size = New System.Drawing.Size(83, 28)
        Me.lblRemove.TabIndex = 15
        Me.lblRemove.Text = "Remove"
        Me.lblRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UclWatchListHeadLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "UclWatchListHeadLine"
        Me.Size = New System.Drawing.Size(1000, 30)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblLast As System.Windows.Forms.Label
    Friend WithEvents LblChangePercentage As System.Windows.Forms.Label
    Friend WithEvents LblHigh As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLow As System.Windows.Forms.Label
    Friend WithEvents LblVolume As System.Windows.Forms.Label
    Friend WithEvents LblOpen As System.Windows.Forms.Label
    Friend WithEvents lblRemove As System.Windows.Forms.Label

End Class
