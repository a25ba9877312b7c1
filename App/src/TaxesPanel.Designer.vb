<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxesPanel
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
        Me.lnkBack = New System.Windows.Forms.LinkLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnkConsumptionTaxes = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lnkIncomeTaxes = New System.Windows.Forms.LinkLabel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lnkCapitalGainsTaxes = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lnkBack
        '
        Me.lnkBack.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkBack.AutoSize = True
        Me.lnkBack.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkBack.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkBack.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkBack.Location = New System.Drawing.Point(500, 480)
        Me.lnkBack.Name = "lnkBack"
        Me.lnkBack.Size = New System.Drawing.Size(89, 27)
        Me.lnkBack.TabIndex = 3
        Me.lnkBack.TabStop = True
        Me.lnkBack.Text = " < Back"
        Me.lnkBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(41, 60)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        '
        'lnkConsumptionTaxes
        '
        Me.lnkConsumptionTaxes.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkConsumptionTaxes.AutoSize = True
        Me.lnkConsumptionTaxes.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkConsumptionTaxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkConsumptionTaxes.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkConsumptionTaxes.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkConsumptionTaxes.Location = New System.Drawing.Point(91, 30)
        Me.lnkConsumptionTaxes.Name = "lnkConsumptionTaxes"
        Me.lnkConsumptionTaxes.Size = New System.Drawing.Size(202, 27)
        Me.lnkConsumptionTaxes.TabIndex = 0
        Me.lnkConsumptionTaxes.TabStop = True
        Me.lnkConsumptionTaxes.Text = "Consumption Taxes"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(41, 126)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'lnkIncomeTaxes
        '
        Me.lnkIncomeTaxes.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkIncomeTaxes.AutoSize = True
        Me.lnkIncomeTaxes.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkIncomeTaxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkIncomeTaxes.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkIncomeTaxes.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkIncomeTaxes.Location = New System.Drawing.Point(91, 96)
        Me.lnkIncomeTaxes.Name = "lnkIncomeTaxes"
        Me.lnkIncomeTaxes.Size = New System.Drawing.Size(145, 27)
        Me.lnkIncomeTaxes.TabIndex = 1
        Me.lnkIncomeTaxes.TabStop = True
        Me.lnkIncomeTaxes.Text = "Income Taxes"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(41, 192)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        '
        'lnkCapitalGainsTaxes
        '
        Me.lnkCapitalGainsTaxes.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkCapitalGainsTaxes.AutoSize = True
        Me.lnkCapitalGainsTaxes.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCapitalGainsTaxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkCapitalGainsTaxes.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkCapitalGainsTaxes.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkCapitalGainsTaxes.Location = New System.Drawing.Point(91, 162)
        Me.lnkCapitalGainsTaxes.Name = "lnkCapitalGainsTaxes"
        Me.lnkCapitalGainsTaxes.Size = New System.Drawing.Size(250, 27)
        Me.lnkCapitalGainsTaxes.TabIndex = 2
        Me.lnkCapitalGainsTaxes.TabStop = True
        Me.lnkCapitalGainsTaxes.Text = "Capital Gains Tax Rules"
        '
        'TaxesPanel
        '
        Me.AccessibleDescription = "Taxes"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.lnkCapitalGainsTaxes)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnkIncomeTaxes)
        Me.Controls.Add(Me.lnkBack)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lnkConsumptionTaxes)
        Me.Name = "TaxesPanel"
        Me.Size = New System.Drawing.Size(620, 520)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkBack As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkConsumptionTaxes As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkIncomeTaxes As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkCapitalGainsTaxes As System.Windows.Forms.LinkLabel

End Class
