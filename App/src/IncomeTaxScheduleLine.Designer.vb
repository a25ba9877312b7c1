<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IncomeTaxScheduleLine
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
        Me.ChkTaxSchedule = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'ChkTaxSchedule
        '
        Me.ChkTaxSchedule.AutoSize = True
        Me.ChkTaxSchedule.Location = New System.Drawing.Point(0, 1)
        Me.ChkTaxSchedule.Name = "ChkTaxSchedule"
        Me.ChkTaxSchedule.Size = New System.Drawing.Size(81, 17)
        Me.ChkTaxSchedule.TabIndex = 0
        Me.ChkTaxSchedule.Text = "CheckBox1"
        Me.ChkTaxSchedule.UseVisualStyleBackColor = True
        '
        'IncomeTaxScheduleLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ChkTaxSchedule)
        Me.Name = "IncomeTaxScheduleLine"
        Me.Size = New System.Drawing.Size(160, 18)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkTaxSchedule As System.Windows.Forms.CheckBox

End Class
