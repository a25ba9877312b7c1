<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclPortfolioReturnSummaryLine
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
        Me.lblName = New System.Windows.Forms.Label
        Me.lblTrueTWR = New System.Windows.Forms.Label
        Me.lnkViewTWRCalculations = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(3, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(197, 23)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTrueTWR
        '
        Me.lblTrueTWR.Location = New System.Drawing.Point(319, 0)
        Me.lblTrueTWR.Name = "lblTrueTWR"
        Me.lblTrueTWR.Size = New System.Drawing.Size(150, 24)
        Me.lblTrueTWR.TabIndex = 3
        Me.lblTrueTWR.Text = "n/a"
        Me.lblTrueTWR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkViewTWRCalculations
        '
        Me.lnkViewTWRCalculations.AutoSize = True
        Me.lnkViewTWRCalculations.Location = New System.Drawing.Point(502, 6)
        Me.lnkViewTWRCalculations.Name = "lnkViewTWRCalculations"
        Me.lnkViewTWRCalculations.Size = New System.Drawing.Size(90, 13)
        Me.lnkViewTWRCalculations.TabIndex = 6
        Me.lnkViewTWRCalculations.TabStop = True
        Me.lnkViewTWRCalculations.Text = "View Calculations"
        '
        'uclPortfolioReturnSummaryLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lnkViewTWRCalculations)
        Me.Controls.Add(Me.lblTrueTWR)
        Me.Controls.Add(Me.lblName)
        Me.Name = "uclPortfolioReturnSummaryLine"
        Me.Size = New System.Drawing.Size(827, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblTrueTWR As System.Windows.Forms.Label
    Friend WithEvents lnkViewTWRCalculations As System.Windows.Forms.LinkLabel

End Class
