<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclWatchListLine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.LblChangePercentage = New System.Windows.Forms.Label
        Me.LblLast = New System.Windows.Forms.Label
        Me.LblCode = New System.Windows.Forms.Label
        Me.LblVolume = New System.Windows.Forms.Label
        Me.LnkNews = New System.Windows.Forms.LinkLabel
        Me.DtxLowAlert = New DecimalTextBox
        Me.DtxHighAlert = New DecimalTextBox
        Me.lblLow = New System.Windows.Forms.Label
        Me.LblHigh = New System.Windows.Forms.Label
        Me.lblOpen = New System.Windows.Forms.Label
        Me.BtnRemove = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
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
        Me.TableLayoutPanel1.Controls.Add(Me.LnkNews, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DtxLowAlert, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DtxHighAlert, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLow, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblHigh, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOpen, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnRemove, 11, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(980, 30)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LblChangePercentage
        '
        Me.LblChangePercentage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblChangePercentage.Location = New System.Drawing.Point(160, 1)
        Me.LblChangePercentage.Name = "LblChangePercentage"
        Me.LblChangePercentage.Size = New System.Drawing.Size(71, 28)
        Me.LblChangePercentage.TabIndex = 2
        Me.LblChangePercentage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLast
        '
        Me.LblLast.Location = New System.Drawing.Point(82, 1)
        Me.LblLast.Name = "LblLast"
        Me.LblLast.Size = New System.Drawing.Size(71, 28)
        Me.LblLast.TabIndex = 1
        Me.LblLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCode
        '
        Me.LblCode.Location = New System.Drawing.Point(4, 1)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(71, 28)
        Me.LblCode.TabIndex = 0
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblVolume
        '
        Me.LblVolume.Location = New System.Drawing.Point(784, 1)
        Me.LblVolume.Name = "LblVolume"
        Me.LblVolume.Size = New System.Drawing.Size(110, 28)
        Me.LblVolume.TabIndex = 13
        Me.LblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LnkNews
        '
        Me.LnkNews.Location = New System.Drawing.Point(706, 1)
        Me.LnkNews.Name = "LnkNews"
        Me.LnkNews.Size = New System.Drawing.Size(71, 28)
        Me.LnkNews.TabIndex = 19
        Me.LnkNews.TabStop = True
        Me.LnkNews.Text = "News"
        Me.LnkNews.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DtxLowAlert
        '
        Me.DtxLowAlert.DecimalPlaces = 4
        Me.DtxLowAlert.EnforceDecimalPlaces = False
        Me.DtxLowAlert.Location = New System.Drawing.Point(550, 4)
        Me.DtxLowAlert.Name = "DtxLowAlert"
        Me.DtxLowAlert.Size = New System.Drawing.Size(71, 20)
        Me.DtxLowAlert.TabIndex = 18
        Me.DtxLowAlert.Text = "0.0000"
        Me.DtxLowAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DtxHighAlert
        '
        Me.DtxHighAlert.DecimalPlaces = 4
        Me.DtxHighAlert.EnforceDecimalPlaces = False
        Me.DtxHighAlert.Location = New System.Drawing.Point(394, 4)
        Me.DtxHighAlert.Name = "DtxHighAlert"
        Me.DtxHighAlert.Size = New System.Drawing.Size(71, 20)
        Me.DtxHighAlert.TabIndex = 17
        Me.DtxHighAlert.Text = "0.0000"
        Me.DtxHighAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLow
        '
        Me.lblLow.Location = New System.Drawing.Point(472, 1)
        Me.lblLow.Name = "lblLow"
        Me.lblLow.Size = New System.Drawing.Size(71, 28)
        Me.lblLow.TabIndex = 8
        Me.lblLow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblHigh
        '
        Me.LblHigh.Location = New System.Drawing.Point(316, 1)
        Me.LblHigh.Name = "LblHigh"
        Me.LblHigh.Size = New System.Drawing.Size(71, 28)
        Me.LblHigh.TabIndex = 3
        Me.LblHigh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOpen
        '
        Me.lblOpen.Location = New System.Drawing.Point(238, 1)
        Me.lblOpen.Name = "lblOpen"
        Me.lblOpen.Size = New System.Drawing.Size(71, 28)
        Me.lblOpen.TabIndex = 20
        Me.lblOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnRemove
        '
        Me.BtnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.BtnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRemove.Location = New System.Drawing.Point(901, 4)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(75, 22)
        Me.BtnRemove.TabIndex = 21
        Me.BtnRemove.Text = "      Remove"
        Me.BtnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UclWatchListLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "UclWatchListLine"
        Me.Size = New System.Drawing.Size(980, 30)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblLast As System.Windows.Forms.Label
    Friend WithEvents LblChangePercentage As System.Windows.Forms.Label
    Friend WithEvents LblHigh As System.Windows.Forms.Label
    Friend WithEvents LblVolume As System.Windows.Forms.Label
    Friend WithEvents lblLow As System.Windows.Forms.Label
    Friend WithEvents DtxLowAlert As DecimalTextBox
    Friend WithEvents DtxHighAlert As DecimalTextBox
    Friend WithEvents LnkNews As System.Windows.Forms.LinkLabel
    Friend WithEvents lblOpen As System.Windows.Forms.Label
    Friend WithEvents BtnRemove As System.Windows.Forms.Button

End Class
