<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclTWRCalcDetailLine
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
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblBeginningValue = New System.Windows.Forms.Label
        Me.lblNetContribution = New System.Windows.Forms.Label
        Me.lblEndingValue = New System.Windows.Forms.Label
        Me.lblTWRMultiplier = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(3, 4)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(102, 23)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "Label1"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBeginningValue
        '
        Me.lblBeginningValue.Location = New System.Drawing.Point(111, 4)
        Me.lblBeginningValue.Name = "lblBeginningValue"
        Me.lblBeginningValue.Size = New System.Drawing.Size(117, 23)
        Me.lblBeginningValue.TabIndex = 1
        Me.lblBeginningValue.Text = "$ 0.00"
        Me.lblBeginningValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetContribution
        '
        Me.lblNetContribution.Location = New System.Drawing.Point(234, 4)
        Me.lblNetContribution.Name = "lblNetContribution"
        Me.lblNetContribution.Size = New System.Drawing.Size(117, 23)
        Me.lblNetContribution.TabIndex = 2
        Me.lblNetContribution.Text = "$ 0.00"
        Me.lblNetContribution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEndingValue
        '
        Me.lblEndingValue.Location = New System.Drawing.Point(357, 4)
        Me.lblEndingValue.Name = "lblEndingValue"
        Me.lblEndingValue.Size = New System.Drawing.Size(117, 23)
        Me.lblEndingValue.TabIndex = 3
        Me.lblEndingValue.Text = "$ 0.00"
        Me.lblEndingValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTWRMultiplier
        '
        Me.lblTWRMultiplier.Location = New System.Drawing.Point(480, 4)
        Me.lblTWRMultiplier.Name = "lblTWRMultiplier"
        Me.lblTWRMultiplier.Size = New System.Drawing.Size(87, 23)
        Me.lblTWRMultiplier.TabIndex = 4
        Me.lblTWRMultiplier.Text = "0.00000000"
        Me.lblTWRMultiplier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uclTWRCalcDetailLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblTWRMultiplier)
        Me.Controls.Add(Me.lblEndingValue)
        Me.Controls.Add(Me.lblNetContribution)
        Me.Controls.Add(Me.lblBeginningValue)
        Me.Controls.Add(Me.lblDate)
        Me.Name = "uclTWRCalcDetailLine"
        Me.Size = New System.Drawing.Size(570, 30)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblBeginningValue As System.Windows.Forms.Label
    Friend WithEvents lblNetContribution As System.Windows.Forms.Label
    Friend WithEvents lblEndingValue As System.Windows.Forms.Label
    Friend WithEvents lblTWRMultiplier As System.Windows.Forms.Label

End Class
