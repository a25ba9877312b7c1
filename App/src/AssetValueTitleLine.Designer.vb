<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetValueTitleLine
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
        Me.lblChangeValue = New System.Windows.Forms.Label
        Me.lblEndValue = New System.Windows.Forms.Label
        Me.lblStartValue = New System.Windows.Forms.Label
        Me.lblAsset = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblChangeValue
        '
        Me.lblChangeValue.AutoSize = True
        Me.lblChangeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChangeValue.Location = New System.Drawing.Point(451, 5)
        Me.lblChangeValue.Name = "lblChangeValue"
        Me.lblChangeValue.Size = New System.Drawing.Size(100, 13)
        Me.lblChangeValue.TabIndex = 7
        Me.lblChangeValue.Text = "Change in Value"
        '
        'lblEndValue
        '
        Me.lblEndValue.AutoSize = True
        Me.lblEndValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndValue.Location = New System.Drawing.Point(352, 5)
        Me.lblEndValue.Name = "lblEndValue"
        Me.lblEndValue.Size = New System.Drawing.Size(65, 13)
        Me.lblEndValue.TabIndex = 6
        Me.lblEndValue.Text = "End Value"
        '
        'lblStartValue
        '
        Me.lblStartValue.AutoSize = True
        Me.lblStartValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartValue.Location = New System.Drawing.Point(243, 5)
        Me.lblStartValue.Name = "lblStartValue"
        Me.lblStartValue.Size = New System.Drawing.Size(70, 13)
        Me.lblStartValue.TabIndex = 5
        Me.lblStartValue.Text = "Start Value"
        '
        'lblAsset
        '
        Me.lblAsset.AutoSize = True
        Me.lblAsset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAsset.Location = New System.Drawing.Point(13, 5)
        Me.lblAsset.Name = "lblAsset"
        Me.lblAsset.Size = New System.Drawing.Size(38, 13)
        Me.lblAsset.TabIndex = 4
        Me.lblAsset.Text = "Asset"
        '
        'AssetValueTitleLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblChangeValue)
        Me.Controls.Add(Me.lblEndValue)
        Me.Controls.Add(Me.lblStartValue)
        Me.Controls.Add(Me.lblAsset)
        Me.Name = "AssetValueTitleLine"
        Me.Size = New System.Drawing.Size(563, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblChangeValue As System.Windows.Forms.Label
    Friend WithEvents lblEndValue As System.Windows.Forms.Label
    Friend WithEvents lblStartValue As System.Windows.Forms.Label
    Friend WithEvents lblAsset As System.Windows.Forms.Label

End Class
