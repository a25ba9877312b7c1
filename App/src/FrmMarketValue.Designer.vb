<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMarketValue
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlOptions = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.dctStart = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.dctEnd = New DateControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbAssetClass = New System.Windows.Forms.ComboBox
        Me.btnDraw = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.chtMarketValue = New DravoTec.WinForms.Chart
        Me.pnlOptions.SuspendLayout()
        CType(Me.chtMarketValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.btnExit)
        Me.pnlOptions.Controls.Add(Me.btnDraw)
        Me.pnlOptions.Controls.Add(Me.cmbAssetClass)
        Me.pnlOptions.Controls.Add(Me.Label3)
        Me.pnlOptions.Controls.Add(Me.dctEnd)
        Me.pnlOptions.Controls.Add(Me.Label2)
        Me.pnlOptions.Controls.Add(Me.dctStart)
        Me.pnlOptions.Controls.Add(Me.Label1)
        Me.pnlOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOptions.Location = New System.Drawing.Point(0, 0)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(792, 40)
        Me.pnlOptions.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dctStart
        '
        Me.dctStart.Location = New System.Drawing.Point(48, 8)
        Me.dctStart.Name = "dctStart"
        Me.dctStart.Size = New System.Drawing.Size(128, 24)
        Me.dctStart.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(184, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "To:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dctEnd
        '
        Me.dctEnd.Location = New System.Drawing.Point(212, 8)
        Me.dctEnd.Name = "dctEnd"
        Me.dctEnd.Size = New System.Drawing.Size(128, 24)
        Me.dctEnd.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(352, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Asset class:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAssetClass
        '
        Me.cmbAssetClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetClass.Location = New System.Drawing.Point(424, 9)
        Me.cmbAssetClass.Name = "cmbAssetClass"
        Me.cmbAssetClass.Size = New System.Drawing.Size(176, 21)
        Me.cmbAssetClass.TabIndex = 5
        '
        'btnDraw
        '
        Me.btnDraw.Location = New System.Drawing.Point(608, 7)
        Me.btnDraw.Name = "btnDraw"
        Me.btnDraw.Size = New System.Drawing.Size(88, 25)
        Me.btnDraw.TabIndex = 6
        Me.btnDraw.Text = "Draw Chart"
        Me.btnDraw.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(704, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'chtMarketValue
        '
        Me.chtMarketValue.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        Me.chtMarketValue.AxisX.Title.Text = "Date"
        Me.chtMarketValue.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Currency
        Me.chtMarketValue.AxisY.Title.Text = "Market Value"
        Me.chtMarketValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chtMarketValue.Location = New System.Drawing.Point(0, 40)
        Me.chtMarketValue.Name = "chtMarketValue"
        Me.chtMarketValue.Size = New System.Drawing.Size(792, 466)
        Me.chtMarketValue.TabIndex = 1
        '
        'FrmMarketValue
        '
        Me.ClientSize = New System.Drawing.Size(792, 506)
        Me.Controls.Add(Me.chtMarketValue)
        Me.Controls.Add(Me.pnlOptions)
        Me.Name = "FrmMarketValue"
        Me.Text = "Market Value Charts"
        Me.pnlOptions.ResumeLayout(False)
        CType(Me.chtMarketValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dctStart As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dctEnd As DateControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents btnDraw As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents chtMarketValue As DravoTec.WinForms.Chart

End Class
