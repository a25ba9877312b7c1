<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetValueLine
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
        Me.lblAsset = New System.Windows.Forms.Label
        Me.lblStartValue = New System.Windows.Forms.Label
        Me.lblEndValue = New System.Windows.Forms.Label
        Me.lblChangeValue = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblAsset
        '
        Me.lblAsset.AutoSize = True
        Me.lblAsset.Location = New System.Drawing.Point(18, 4)
        Me.lblAsset.Name = "lblAsset"
        Me.lblAsset.Size = New System.Drawing.Size(39, 13)
        Me.lblAsset.TabIndex = 0
        Me.lblAsset.Text = "Label1"
        '
        'lblStartValue
        '
        Me.lblStartValue.Location = New System.Drawing.Point(239, 4)
        Me.lblStartValue.Name = "lblStartValue"
        Me.lblStartValue.Size = New System.Drawing.Size(75, 13)
        Me.lblStartValue.TabIndex = 1
        Me.lblStartValue.Text = "Label2"
        Me.lblStartValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEndValue
        '
        Me.lblEndValue.Location = New System.Drawing.Point(337, 4)
        Me.lblEndValue.Name = "lblEndValue"
        Me.lblEndValue.Size = New System.Drawing.Size(82, 14)
        Me.lblEndValue.TabIndex = 2
        Me.lblEndValue.Text = "Label3"
        Me.lblEndValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblChangeValue
        '
        Me.lblChangeValue.Location = New System.Drawing.Point(457, 3)
        Me.lblChangeValue.Name = "lblChangeValue"
        Me.lblChangeValue.Size = New System.Drawing.Size(94, 14)
        Me.lblChangeValue.TabIndex = 3
        Me.lblChangeValue.Text = "Label4"
        Me.lblChangeValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AssetValueLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblChangeValue)
        Me.Controls.Add(Me.lblEndValue)
        Me.Controls.Add(Me.lblStartValue)
        Me.Controls.Add(Me.lblAsset)
        Me.Name = "AssetValueLine"
        Me.Size = New System.Drawing.Size(563, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAsset As System.Windows.Forms.Label
    Friend WithEvents lblStartValue As System.Windows.Forms.Label
    Friend WithEvents lblEndValue As System.Windows.Forms.Label
    Friend WithEvents lblChangeValue As System.Windows.Forms.Label

End Class
