<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTransaction
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.txtTransaction = New System.Windows.Forms.TextBox
        Me.lblQuestion = New System.Windows.Forms.Label
        Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(600, 36)
        Me.lblMessage.TabIndex = 0
        '
        'txtTransaction
        '
        Me.txtTransaction.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.txtTransaction.Location = New System.Drawing.Point(12, 48)
        Me.txtTransaction.Multiline = True
        Me.txtTransaction.Name = "txtTransaction"
        Me.txtTransaction.ReadOnly = True
        Me.txtTransaction.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTransaction.Size = New System.Drawing.Size(600, 360)
        Me.txtTransaction.TabIndex = 1
        Me.txtTransaction.WordWrap = False
        '
        'lblQuestion
        '
        Me.lblQuestion.Location = New System.Drawing.Point(12, 416)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(600, 23)
        Me.lblQuestion.TabIndex = 2
        Me.lblQuestion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlButtons
        '
        Me.pnlButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlButtons.Location = New System.Drawing.Point(12, 444)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(600, 32)
        Me.pnlButtons.TabIndex = 3
        '
        'FrmTransaction
        '
        Me.ClientSize = New System.Drawing.Size(624, 484)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.txtTransaction)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTransaction"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents txtTransaction As System.Windows.Forms.TextBox
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.FlowLayoutPanel

End Class
