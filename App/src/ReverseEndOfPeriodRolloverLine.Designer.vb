<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReverseEndOfPeriodRolloverLine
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

    Friend WithEvents grpRollover As System.Windows.Forms.GroupBox
    Friend WithEvents lblPeriods As System.Windows.Forms.Label
    Friend WithEvents btnReverse As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpRollover = New System.Windows.Forms.GroupBox
        Me.lblPeriods = New System.Windows.Forms.Label
        Me.btnReverse = New System.Windows.Forms.Button
        Me.grpRollover.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpRollover
        '
        Me.grpRollover.Controls.Add(Me.btnReverse)
        Me.grpRollover.Controls.Add(Me.lblPeriods)
        Me.grpRollover.Location = New System.Drawing.Point(0, 0)
        Me.grpRollover.Name = "grpRollover"
        Me.grpRollover.Size = New System.Drawing.Size(640, 60)
        Me.grpRollover.TabIndex = 0
        Me.grpRollover.TabStop = False
        '
        'lblPeriods
        '
        Me.lblPeriods.Location = New System.Drawing.Point(8, 16)
        Me.lblPeriods.Name = "lblPeriods"
        Me.lblPeriods.Size = New System.Drawing.Size(520, 36)
        Me.lblPeriods.TabIndex = 0
        Me.lblPeriods.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnReverse
        '
        Me.btnReverse.Location = New System.Drawing.Point(544, 22)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(88, 25)
        Me.btnReverse.TabIndex = 1
        Me.btnReverse.Text = "Reverse"
        Me.btnReverse.UseVisualStyleBackColor = True
        '
        'ReverseEndOfPeriodRolloverLine
        '
        Me.Controls.Add(Me.grpRollover)
        Me.Name = "ReverseEndOfPeriodRolloverLine"
        Me.Size = New System.Drawing.Size(640, 64)
        Me.grpRollover.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
