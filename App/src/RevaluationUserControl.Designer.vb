<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RevaluationUserControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LbLDate As System.Windows.Forms.Label
    Friend WithEvents LblAmount As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LbLDate = New System.Windows.Forms.Label
        Me.LblAmount = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LbLDate
        '
        Me.LbLDate.BackColor = System.Drawing.Color.Transparent
        Me.LbLDate.Location = New System.Drawing.Point(8, 2)
        Me.LbLDate.Name = "LbLDate"
        Me.LbLDate.Size = New System.Drawing.Size(160, 23)
        Me.LbLDate.TabIndex = 0
        '
        'LblAmount
        '
        Me.LblAmount.BackColor = System.Drawing.Color.Transparent
        Me.LblAmount.Location = New System.Drawing.Point(224, 2)
        Me.LblAmount.Name = "LblAmount"
        Me.LblAmount.Size = New System.Drawing.Size(208, 23)
        Me.LblAmount.TabIndex = 1
        '
        'RevaluationUserControl
        '
        Me.Controls.Add(Me.LblAmount)
        Me.Controls.Add(Me.LbLDate)
        Me.Name = "RevaluationUserControl"
        Me.Size = New System.Drawing.Size(450, 27)
        Me.ResumeLayout(False)

    End Sub

End Class
