Partial Class UclWatchListItemLine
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
    Me.LblChangePercentage = New System.Windows.Forms.Label
    Me.LblLast = New System.Windows.Forms.Label
    Me.LblCode = New System.Windows.Forms.Label
    Me.LblVolume = New System.Windows.Forms.Label
    Me.LnkNews = New System.Windows.Forms.LinkLabel
    Me.lblLow = New System.Windows.Forms.Label
    Me.LblHigh = New System.Windows.Forms.Label
    Me.lblOpen = New System.Windows.Forms.Label
    Me.BtnRemove = New System.Windows.Forms.Button
    Me.DtxLowAlert = New DecimalTextBox
    Me.DtxHighAlert = New DecimalTextBox
    Me.Lnk3M = New System.Windows.Forms.LinkLabel
    Me.Lnk12M = New System.Windows.Forms.LinkLabel
    Me.SuspendLayout()
    '
    'LblChangePercentage
    '
    Me.LblChangePercentage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LblChangePercentage.Location = New System.Drawing.Point(154, 1)
    Me.LblChangePercentage.Name = "LblChangePercentage"
    Me.LblChangePercentage.Size = New System.Drawing.Size(130, 28)
    Me.LblChangePercentage.TabIndex = 24
    Me.LblChangePercentage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblLast
    '
    Me.LblLast.Location = New System.Drawing.Point(79, 1)
    Me.LblLast.Name = "LblLast"
    Me.LblLast.Size = New System.Drawing.Size(68, 28)
    Me.LblLast.TabIndex = 23
    Me.LblLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblCode
    '
    Me.LblCode.Location = New System.Drawing.Point(4, 1)
    Me.LblCode.Name = "LblCode"
    Me.LblCode.Size = New System.Drawing.Size(68, 28)
    Me.LblCode.TabIndex = 22
    Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LblVolume
    '
    Me.LblVolume.Location = New System.Drawing.Point(794, 1)
    Me.LblVolume.Name = "LblVolume"
    Me.LblVolume.Size = New System.Drawing.Size(101, 28)
    Me.LblVolume.TabIndex = 27
    Me.LblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LnkNews
    '
    Me.LnkNews.Location = New System.Drawing.Point(748, 1)
    Me.LnkNews.Name = "LnkNews"
    Me.LnkNews.Size = New System.Drawing.Size(39, 28)
    Me.LnkNews.TabIndex = 30
    Me.LnkNews.TabStop = True
    Me.LnkNews.Text = "News"
    Me.LnkNews.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblLow
    '
    Me.lblLow.Location = New System.Drawing.Point(520, 1)
    Me.lblLow.Name = "lblLow"
    Me.lblLow.Size = New System.Drawing.Size(68, 28)
    Me.lblLow.TabIndex = 26
    Me.lblLow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblHigh
    '
    Me.LblHigh.Location = New System.Drawing.Point(367, 1)
    Me.LblHigh.Name = "LblHigh"
    Me.LblHigh.Size = New System.Drawing.Size(68, 28)
    Me.LblHigh.TabIndex = 25
    Me.LblHigh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblOpen
    '
    Me.lblOpen.Location = New System.Drawing.Point(292, 1)
    Me.lblOpen.Name = "lblOpen"
    Me.lblOpen.Size = New System.Drawing.Size(68, 28)
    Me.lblOpen.TabIndex = 31
    Me.lblOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'BtnRemove
    '
    Me.BtnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
    Me.BtnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.BtnRemove.Location = New System.Drawing.Point(901, 4)
    Me.BtnRemove.Name = "BtnRemove"
    Me.BtnRemove.Size = New System.Drawing.Size(75, 22)
    Me.BtnRemove.TabIndex = 32
    Me.BtnRemove.Text = "      Remove"
    Me.BtnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'DtxLowAlert
    '
    Me.DtxLowAlert.DecimalPlaces = 4
    Me.DtxLowAlert.EnforceDecimalPlaces = False
    Me.DtxLowAlert.Location = New System.Drawing.Point(595, 4)
    Me.DtxLowAlert.Name = "DtxLowAlert"
    Me.DtxLowAlert.Size = New System.Drawing.Size(71, 20)
    Me.DtxLowAlert.TabIndex = 29
    Me.DtxLowAlert.Text = "0.0000"
    Me.DtxLowAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'DtxHighAlert
    '
    Me.DtxHighAlert.DecimalPlaces = 4
    Me.DtxHighAlert.EnforceDecimalPlaces = False
    Me.DtxHighAlert.Location = New System.Drawing.Point(442, 4)
    Me.DtxHighAlert.Name = "DtxHighAlert"
    Me.DtxHighAlert.Size = New System.Drawing.Size(71, 20)
    Me.DtxHighAlert.TabIndex = 28
    Me.DtxHighAlert.Text = "0.0000"
    Me.DtxHighAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Lnk3M
    '
    Me.Lnk3M.Location = New System.Drawing.Point(673, 1)
    Me.Lnk3M.Name = "Lnk3M"
    Me.Lnk3M.Size = New System.Drawing.Size(32, 28)
    Me.Lnk3M.TabIndex = 33
    Me.Lnk3M.TabStop = True
    Me.Lnk3M.Text = "3m"
    Me.Lnk3M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Lnk12M
    '
    Me.Lnk12M.Location = New System.Drawing.Point(709, 1)
    Me.Lnk12M.Name = "Lnk12M"
    Me.Lnk12M.Size = New System.Drawing.Size(32, 28)
    Me.Lnk12M.TabIndex = 34
    Me.Lnk12M.TabStop = True
    Me.Lnk12M.Text = "12m"
    Me.Lnk12M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'UclWatchListItemLine
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.Lnk12M)
    Me.Controls.Add(Me.Lnk3M)
    Me.Controls.Add(Me.LblChangePercentage)
    Me.Controls.Add(Me.LblLast)
    Me.Controls.Add(Me.LblCode)
    Me.Controls.Add(Me.LblVolume)
    Me.Controls.Add(Me.LnkNews)
    Me.Controls.Add(Me.DtxLowAlert)
    Me.Controls.Add(Me.DtxHighAlert)
    Me.Controls.Add(Me.lblLow)
    Me.Controls.Add(Me.LblHigh)
    Me.Controls.Add(Me.lblOpen)
    Me.Controls.Add(Me.BtnRemove)
    Me.Name = "UclWatchListItemLine"
    Me.Size = New System.Drawing.Size(980, 30)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents LblChangePercentage As System.Windows.Forms.Label
  Friend WithEvents LblLast As System.Windows.Forms.Label
  Friend WithEvents LblCode As System.Windows.Forms.Label
  Friend WithEvents LblVolume As System.Windows.Forms.Label
  Friend WithEvents LnkNews As System.Windows.Forms.LinkLabel
  Friend WithEvents DtxLowAlert As DecimalTextBox
  Friend WithEvents DtxHighAlert As DecimalTextBox
  Friend WithEvents lblLow As System.Windows.Forms.Label
  Friend WithEvents LblHigh As System.Windows.Forms.Label
  Friend WithEvents lblOpen As System.Windows.Forms.Label
  Friend WithEvents BtnRemove As System.Windows.Forms.Button
  Friend WithEvents Lnk3M As System.Windows.Forms.LinkLabel
  Friend WithEvents Lnk12M As System.Windows.Forms.LinkLabel

End Class
