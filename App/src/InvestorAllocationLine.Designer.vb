<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvestorAllocationLine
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
        Me.lblItemName = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.lblPct = New System.Windows.Forms.Label
        Me.dtxAllocation = New DecimalTextBox
        Me.SuspendLayout()
        '
        'lblItemName
        '
        Me.lblItemName.Location = New System.Drawing.Point(3, 6)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(278, 13)
        Me.lblItemName.TabIndex = 0
        Me.lblItemName.Text = "Label1"
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(376, 6)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(124, 13)
        Me.lblAmount.TabIndex = 1
        Me.lblAmount.Text = "Label1"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPct
        '
        Me.lblPct.AutoSize = True
        Me.lblPct.Location = New System.Drawing.Point(344, 6)
        Me.lblPct.Name = "lblPct"
        Me.lblPct.Size = New System.Drawing.Size(29, 13)
        Me.lblPct.TabIndex = 3
        Me.lblPct.Text = "% ="
        '
        'dtxAllocation
        '
        Me.dtxAllocation.DecimalPlaces = 2
        Me.dtxAllocation.EnforceDecimalPlaces = False
        Me.dtxAllocation.Location = New System.Drawing.Point(287, 3)
        Me.dtxAllocation.Name = "dtxAllocation"
        Me.dtxAllocation.Size = New System.Drawing.Size(57, 21)
        Me.dtxAllocation.TabIndex = 2
        Me.dtxAllocation.Text = "0.00"
        Me.dtxAllocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InvestorAllocationLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.dtxAllocation)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.lblPct)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "InvestorAllocationLine"
        Me.Size = New System.Drawing.Size(500, 25)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents dtxAllocation As DecimalTextBox
    Friend WithEvents lblPct As System.Windows.Forms.Label

End Class
