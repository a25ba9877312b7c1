<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclTransactionLineItem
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

    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblDR As System.Windows.Forms.Label
    Friend WithEvents lblCR As System.Windows.Forms.Label
    Friend WithEvents ChkBxReconciled As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblDR = New System.Windows.Forms.Label
        Me.lblCR = New System.Windows.Forms.Label
        Me.ChkBxReconciled = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(4, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(76, 23)
        Me.lblDate.TabIndex = 0
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.AutoEllipsis = True
        Me.lblDescription.Location = New System.Drawing.Point(80, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(400, 23)
        Me.lblDescription.TabIndex = 1
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDR
        '
        Me.lblDR.Location = New System.Drawing.Point(484, 0)
        Me.lblDR.Name = "lblDR"
        Me.lblDR.Size = New System.Drawing.Size(100, 23)
        Me.lblDR.TabIndex = 2
        Me.lblDR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCR
        '
        Me.lblCR.Location = New System.Drawing.Point(599, 0)
        Me.lblCR.Name = "lblCR"
        Me.lblCR.Size = New System.Drawing.Size(100, 23)
        Me.lblCR.TabIndex = 3
        Me.lblCR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkBxReconciled
        '
        Me.ChkBxReconciled.Location = New System.Drawing.Point(724, 0)
        Me.ChkBxReconciled.Name = "ChkBxReconciled"
        Me.ChkBxReconciled.Size = New System.Drawing.Size(20, 23)
        Me.ChkBxReconciled.TabIndex = 4
        '
        'UclTransactionLineItem
        '
        Me.Controls.Add(Me.ChkBxReconciled)
        Me.Controls.Add(Me.lblCR)
        Me.Controls.Add(Me.lblDR)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblDate)
        Me.Name = "UclTransactionLineItem"
        Me.Size = New System.Drawing.Size(756, 24)
        Me.ResumeLayout(False)

    End Sub

End Class
