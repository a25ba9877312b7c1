<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclBankAccountLine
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
        Me.txtFinancialInstitutionName = New System.Windows.Forms.TextBox()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.ctxOpeningBalance = New CurrencyBox()
        Me.SuspendLayout()
        '
        'txtFinancialInstitutionName
        '
        Me.txtFinancialInstitutionName.Location = New System.Drawing.Point(3, 3)
        Me.txtFinancialInstitutionName.Name = "txtFinancialInstitutionName"
        Me.txtFinancialInstitutionName.Size = New System.Drawing.Size(135, 20)
        Me.txtFinancialInstitutionName.TabIndex = 0
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(144, 3)
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(134, 20)
        Me.txtBranch.TabIndex = 1
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Location = New System.Drawing.Point(284, 3)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(104, 20)
        Me.txtAccountNumber.TabIndex = 2
        '
        'txtAccountName
        '
        Me.txtAccountName.Location = New System.Drawing.Point(394, 3)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(140, 20)
        Me.txtAccountName.TabIndex = 3
        '
        'ctxOpeningBalance
        '
        Me.ctxOpeningBalance.DecimalPlaces = 2
        Me.ctxOpeningBalance.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxOpeningBalance.EnforceDecimalPlaces = False
        Me.ctxOpeningBalance.Location = New System.Drawing.Point(540, 3)
        Me.ctxOpeningBalance.Name = "ctxOpeningBalance"
        Me.ctxOpeningBalance.Size = New System.Drawing.Size(118, 20)
        Me.ctxOpeningBalance.TabIndex = 4
        Me.ctxOpeningBalance.Text = "$ 0.00"
        Me.ctxOpeningBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uclBankAccountLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ctxOpeningBalance)
        Me.Controls.Add(Me.txtAccountName)
        Me.Controls.Add(Me.txtAccountNumber)
        Me.Controls.Add(Me.txtBranch)
        Me.Controls.Add(Me.txtFinancialInstitutionName)
        Me.Name = "uclBankAccountLine"
        Me.Size = New System.Drawing.Size(664, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFinancialInstitutionName As System.Windows.Forms.TextBox
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents ctxOpeningBalance As CurrencyBox

End Class
