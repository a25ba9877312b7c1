<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountReferenceLine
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

    Friend WithEvents lblReferenceName As System.Windows.Forms.Label
    Friend WithEvents aclAccount As AccountLine

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblReferenceName = New System.Windows.Forms.Label
        Me.aclAccount = New AccountLine
        Me.SuspendLayout()
        '
        'lblReferenceName
        '
        Me.lblReferenceName.Location = New System.Drawing.Point(0, 0)
        Me.lblReferenceName.Name = "lblReferenceName"
        Me.lblReferenceName.Size = New System.Drawing.Size(320, 23)
        Me.lblReferenceName.TabIndex = 0
        Me.lblReferenceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aclAccount
        '
        Me.aclAccount.Location = New System.Drawing.Point(328, 0)
        Me.aclAccount.Name = "aclAccount"
        Me.aclAccount.Size = New System.Drawing.Size(320, 24)
        Me.aclAccount.TabIndex = 1
        '
        'AccountReferenceLine
        '
        Me.Controls.Add(Me.aclAccount)
        Me.Controls.Add(Me.lblReferenceName)
        Me.Name = "AccountReferenceLine"
        Me.Size = New System.Drawing.Size(648, 24)
        Me.ResumeLayout(False)

    End Sub

End Class
