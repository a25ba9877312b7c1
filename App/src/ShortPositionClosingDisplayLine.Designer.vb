<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShortPositionClosingDisplayLine
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkReverse = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.lnkView = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, "This label displayes the details of the short position closing record")
        '
        'lnkReverse
        '
        Me.lnkReverse.AutoSize = True
        Me.lnkReverse.Location = New System.Drawing.Point(281, 4)
        Me.lnkReverse.Name = "lnkReverse"
        Me.lnkReverse.Size = New System.Drawing.Size(47, 13)
        Me.lnkReverse.TabIndex = 1
        Me.lnkReverse.TabStop = True
        Me.lnkReverse.Text = "Reverse"
        Me.ToolTip1.SetToolTip(Me.lnkReverse, "Click here to reverse this short position closing record")
        '
        'lnkView
        '
        Me.lnkView.AutoSize = True
        Me.lnkView.Location = New System.Drawing.Point(246, 5)
        Me.lnkView.Name = "lnkView"
        Me.lnkView.Size = New System.Drawing.Size(29, 13)
        Me.lnkView.TabIndex = 2
        Me.lnkView.TabStop = True
        Me.lnkView.Text = "View"
        Me.ToolTip1.SetToolTip(Me.lnkView, "Click here to view the details of this short position closing record")
        '
        'ShortPositionClosingDisplayLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lnkView)
        Me.Controls.Add(Me.lnkReverse)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ShortPositionClosingDisplayLine"
        Me.Size = New System.Drawing.Size(335, 25)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents lnkReverse As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkView As System.Windows.Forms.LinkLabel

End Class
