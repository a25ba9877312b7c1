<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMarkToMarketPageTwo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMarkToMarketPageTwo))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblTotalChange = New System.Windows.Forms.Label
        Me.lblTotalEnd = New System.Windows.Forms.Label
        Me.lblTotalStart = New System.Windows.Forms.Label
        Me.lblTotalTitle = New System.Windows.Forms.Label
        Me.lblIntro = New System.Windows.Forms.Label
        Me.pnlAssets = New System.Windows.Forms.Panel
        Me.lblFinancialTitle = New System.Windows.Forms.Label
        Me.lblPhysicalTitle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlAssets.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox3.Controls.Add(Me.lblHeader)
        Me.GroupBox3.Location = New System.Drawing.Point(3, -9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(608, 70)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(16, 32)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(480, 23)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "Step 2 - Calculate increase in market value"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.lblTotalChange)
        Me.GroupBox2.Controls.Add(Me.lblTotalEnd)
        Me.GroupBox2.Controls.Add(Me.lblTotalStart)
        Me.GroupBox2.Controls.Add(Me.lblTotalTitle)
        Me.GroupBox2.Controls.Add(Me.lblIntro)
        Me.GroupBox2.Controls.Add(Me.pnlAssets)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 256)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'lblTotalChange
        '
        Me.lblTotalChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalChange.Location = New System.Drawing.Point(468, 221)
        Me.lblTotalChange.Name = "lblTotalChange"
        Me.lblTotalChange.Size = New System.Drawing.Size(98, 32)
        Me.lblTotalChange.TabIndex = 12
        Me.lblTotalChange.Text = "Label4"
        Me.lblTotalChange.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalEnd
        '
        Me.lblTotalEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalEnd.Location = New System.Drawing.Point(328, 221)
        Me.lblTotalEnd.Name = "lblTotalEnd"
        Me.lblTotalEnd.Size = New System.Drawing.Size(100, 32)
        Me.lblTotalEnd.TabIndex = 11
        Me.lblTotalEnd.Text = "Label3"
        Me.lblTotalEnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalStart
        '
        Me.lblTotalStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalStart.Location = New System.Drawing.Point(225, 221)
        Me.lblTotalStart.Name = "lblTotalStart"
        Me.lblTotalStart.Size = New System.Drawing.Size(97, 32)
        Me.lblTotalStart.TabIndex = 10
        Me.lblTotalStart.Text = "Label2"
        Me.lblTotalStart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalTitle
        '
        Me.lblTotalTitle.AutoSize = True
        Me.lblTotalTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTitle.Location = New System.Drawing.Point(17, 221)
        Me.lblTotalTitle.Name = "lblTotalTitle"
        Me.lblTotalTitle.Size = New System.Drawing.Size(94, 13)
        Me.lblTotalTitle.TabIndex = 9
        Me.lblTotalTitle.Text = "Total Summary:"
        '
        'lblIntro
        '
        Me.lblIntro.Location = New System.Drawing.Point(17, 16)
        Me.lblIntro.Name = "lblIntro"
        Me.lblIntro.Size = New System.Drawing.Size(497, 23)
        Me.lblIntro.TabIndex = 5
        Me.lblIntro.Text = "Below are the financial statistics of your current assets for the period"
        '
        'pnlAssets
        '
        Me.pnlAssets.AutoScroll = True
        Me.pnlAssets.Controls.Add(Me.lblFinancialTitle)
        Me.pnlAssets.Controls.Add(Me.lblPhysicalTitle)
        Me.pnlAssets.Location = New System.Drawing.Point(9, 42)
        Me.pnlAssets.Name = "pnlAssets"
        Me.pnlAssets.Size = New System.Drawing.Size(586, 172)
        Me.pnlAssets.TabIndex = 0
        '
        'lblFinancialTitle
        '
        Me.lblFinancialTitle.AutoSize = True
        Me.lblFinancialTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialTitle.Location = New System.Drawing.Point(3, 63)
        Me.lblFinancialTitle.Name = "lblFinancialTitle"
        Me.lblFinancialTitle.Size = New System.Drawing.Size(126, 17)
        Me.lblFinancialTitle.TabIndex = 1
        Me.lblFinancialTitle.Text = "Financial Assets"
        Me.lblFinancialTitle.Visible = False
        '
        'lblPhysicalTitle
        '
        Me.lblPhysicalTitle.AutoSize = True
        Me.lblPhysicalTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhysicalTitle.Location = New System.Drawing.Point(3, 12)
        Me.lblPhysicalTitle.Name = "lblPhysicalTitle"
        Me.lblPhysicalTitle.Size = New System.Drawing.Size(121, 17)
        Me.lblPhysicalTitle.TabIndex = 0
        Me.lblPhysicalTitle.Text = "Physical Assets"
        Me.lblPhysicalTitle.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Controls.Add(Me.btnBack)
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 321)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 64)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = Global.My.Resources.Resources.Navigation_Green_Right
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.Location = New System.Drawing.Point(515, 24)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 25)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Next       "
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Image = Global.My.Resources.Resources.Navigation_Green_Left
        Me.btnBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.Location = New System.Drawing.Point(6, 24)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(80, 25)
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "       Back"
        Me.btnBack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(263, 24)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmMarkToMarketPageTwo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(616, 389)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMarkToMarketPageTwo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mark to Market Wizard"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlAssets.ResumeLayout(False)
        Me.pnlAssets.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlAssets As System.Windows.Forms.Panel
    Friend WithEvents lblIntro As System.Windows.Forms.Label
    Friend WithEvents lblTotalChange As System.Windows.Forms.Label
    Friend WithEvents lblTotalEnd As System.Windows.Forms.Label
    Friend WithEvents lblTotalStart As System.Windows.Forms.Label
    Friend WithEvents lblTotalTitle As System.Windows.Forms.Label
    Friend WithEvents lblFinancialTitle As System.Windows.Forms.Label
    Friend WithEvents lblPhysicalTitle As System.Windows.Forms.Label

End Class
