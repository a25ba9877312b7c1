<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YieldAnalysisLineControl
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
        Me.lblHeaderText = New System.Windows.Forms.Label
        Me.lblDetailText = New System.Windows.Forms.Label
        Me.lblSummaryAmount = New System.Windows.Forms.Label
        Me.lblFinalAmount = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeaderText.Location = New System.Drawing.Point(4, 5)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(78, 23)
        Me.lblHeaderText.TabIndex = 0
        '
        'lblDetailText
        '
        Me.lblDetailText.Location = New System.Drawing.Point(24, 5)
        Me.lblDetailText.Name = "lblDetailText"
        Me.lblDetailText.Size = New System.Drawing.Size(226, 13)
        Me.lblDetailText.TabIndex = 1
        '
        'lblSummaryAmount
        '
        Me.lblSummaryAmount.Location = New System.Drawing.Point(256, 5)
        Me.lblSummaryAmount.Name = "lblSummaryAmount"
        Me.lblSummaryAmount.Size = New System.Drawing.Size(117, 13)
        Me.lblSummaryAmount.TabIndex = 2
        Me.lblSummaryAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFinalAmount
        '
        Me.lblFinalAmount.Location = New System.Drawing.Point(379, 5)
        Me.lblFinalAmount.Name = "lblFinalAmount"
        Me.lblFinalAmount.Size = New System.Drawing.Size(128, 13)
        Me.lblFinalAmount.TabIndex = 3
        Me.lblFinalAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'YieldAnalysisLineControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblHeaderText)
        Me.Controls.Add(Me.lblFinalAmount)
        Me.Controls.Add(Me.lblSummaryAmount)
        Me.Controls.Add(Me.lblDetailText)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "YieldAnalysisLineControl"
        Me.Size = New System.Drawing.Size(519, 26)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents lblDetailText As System.Windows.Forms.Label
    Friend WithEvents lblSummaryAmount As System.Windows.Forms.Label
    Friend WithEvents lblFinalAmount As System.Windows.Forms.Label

End Class
