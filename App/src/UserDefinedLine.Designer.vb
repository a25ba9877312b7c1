<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserDefinedLine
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

    Friend WithEvents txtFieldPrompt As System.Windows.Forms.TextBox
    Friend WithEvents chkDisplay As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFieldPrompt = New System.Windows.Forms.TextBox
        Me.chkDisplay = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'txtFieldPrompt
        '
        Me.txtFieldPrompt.Location = New System.Drawing.Point(0, 1)
        Me.txtFieldPrompt.Name = "txtFieldPrompt"
        Me.txtFieldPrompt.Size = New System.Drawing.Size(192, 20)
        Me.txtFieldPrompt.TabIndex = 0
        '
        'chkDisplay
        '
        Me.chkDisplay.Location = New System.Drawing.Point(200, 0)
        Me.chkDisplay.Name = "chkDisplay"
        Me.chkDisplay.Size = New System.Drawing.Size(72, 23)
        Me.chkDisplay.TabIndex = 1
        Me.chkDisplay.Text = "Display"
        '
        'UserDefinedLine
        '
        Me.Controls.Add(Me.chkDisplay)
        Me.Controls.Add(Me.txtFieldPrompt)
        Me.Name = "UserDefinedLine"
        Me.Size = New System.Drawing.Size(272, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
