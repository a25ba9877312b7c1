<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvestorSplitLine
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
        Me.lblInvestor = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.decPercentage = New DecimalTextBox
        Me.SuspendLayout()
        '
        'lblInvestor
        '
        Me.lblInvestor.AutoSize = True
        Me.lblInvestor.Location = New System.Drawing.Point(22, 9)
        Me.lblInvestor.Name = "lblInvestor"
        Me.lblInvestor.Size = New System.Drawing.Size(39, 13)
        Me.lblInvestor.TabIndex = 0
        Me.lblInvestor.Text = "Label1"
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(340, 9)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(118, 13)
        Me.lblAmount.TabIndex = 2
        Me.lblAmount.Text = "$ 0.00"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'decPercentage
        '
        Me.decPercentage.DecimalPlaces = 2
        Me.decPercentage.EnforceDecimalPlaces = False
        Me.decPercentage.Location = New System.Drawing.Point(182, 3)
        Me.decPercentage.Name = "decPercentage"
        Me.decPercentage.Size = New System.Drawing.Size(53, 20)
        Me.decPercentage.TabIndex = 0
        Me.decPercentage.Text = "0.00"
        Me.decPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InvestorSplitLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.decPercentage)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.lblInvestor)
        Me.Name = "InvestorSplitLine"
        Me.Size = New System.Drawing.Size(580, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInvestor As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents decPercentage As DecimalTextBox

End Class
