<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserDefinedDisplay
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

    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblKey = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblKey
        '
        Me.lblKey.Location = New System.Drawing.Point(0, 0)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(144, 23)
        Me.lblKey.TabIndex = 0
        Me.lblKey.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(144, 1)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(192, 20)
        Me.txtValue.TabIndex = 1
        '
        'UserDefinedDisplay
        '
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lblKey)
        Me.Name = "UserDefinedDisplay"
        Me.Size = New System.Drawing.Size(336, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
