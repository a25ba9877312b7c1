<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SellFinancialAssetPanel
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
        Me.pnlLinks = New System.Windows.Forms.Panel
        Me.lnkBack = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'pnlLinks
        '
        Me.pnlLinks.AccessibleDescription = ""
        Me.pnlLinks.Location = New System.Drawing.Point(0, 0)
        Me.pnlLinks.Name = "pnlLinks"
        Me.pnlLinks.Size = New System.Drawing.Size(620, 462)
        Me.pnlLinks.TabIndex = 0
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
        Me.lnkBack.TabIndex = 1
        Me.lnkBack.TabStop = True
        Me.lnkBack.Text = " < Back"
        Me.lnkBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SellFinancialAssetPanel
        '
        Me.AccessibleDescription = "Sell Financial Asset"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.lnkBack)
        Me.Controls.Add(Me.pnlLinks)
        Me.Name = "SellFinancialAssetPanel"
        Me.Size = New System.Drawing.Size(620, 520)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlLinks As System.Windows.Forms.Panel
    Friend WithEvents lnkBack As System.Windows.Forms.LinkLabel

End Class
