Partial Class JournalLine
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
    Friend WithEvents cboInvestor As System.Windows.Forms.ComboBox
    Friend WithEvents cboAsset As System.Windows.Forms.ComboBox
    Friend WithEvents cbxDebit As CurrencyBox
    Friend WithEvents cbxCredit As CurrencyBox
    Friend WithEvents aclAccount As AccountLine
    Friend WithEvents cboTax As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cboInvestor = New System.Windows.Forms.ComboBox
        Me.cboAsset = New System.Windows.Forms.ComboBox
        Me.aclAccount = New AccountLine
        Me.cbxDebit = New CurrencyBox
        Me.cbxCredit = New CurrencyBox
        Me.cboTax = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        'cboInvestor
        '
        Me.cboInvestor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInvestor.Location = New System.Drawing.Point(0, 0)
        Me.cboInvestor.Name = "cboInvestor"
        Me.cboInvestor.Size = New System.Drawing.Size(104, 21)
        Me.cboInvestor.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cboInvestor, "To associate this line with an investor, select that investor from this list")
        '
        'cboAsset
        '
        Me.cboAsset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAsset.Location = New System.Drawing.Point(112, 0)
        Me.cboAsset.Name = "cboAsset"
        Me.cboAsset.Size = New System.Drawing.Size(104, 21)
        Me.cboAsset.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboAsset, "To associate this line with an asset, select that asset from this list")
        '
        'aclAccount
        '
        Me.aclAccount.Account = Nothing
        Me.aclAccount.AccountNumber = ""
        Me.aclAccount.Filter = AccountPickerFilter.None
        Me.aclAccount.Location = New System.Drawing.Point(224, 0)
        Me.aclAccount.Name = "aclAccount"
        Me.aclAccount.Size = New System.Drawing.Size(192, 24)
        Me.aclAccount.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.aclAccount, "Please select the account to use on this line")
        Me.aclAccount.ToolTip_Browse = "Click here to browse for an account"
        Me.aclAccount.ToolTip_TextBox = "Please select the account to use on this line"
        '
        'cbxDebit
        '
        Me.cbxDebit.DecimalPlaces = 2
        Me.cbxDebit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxDebit.EnforceDecimalPlaces = False
        Me.cbxDebit.Location = New System.Drawing.Point(424, 0)
        Me.cbxDebit.Name = "cbxDebit"
        Me.cbxDebit.Size = New System.Drawing.Size(90, 21)
        Me.cbxDebit.TabIndex = 3
        Me.cbxDebit.Text = "$ 0.00"
        Me.cbxDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxDebit, "Please enter the debit amount of this line")
        '
        'cbxCredit
        '
        Me.cbxCredit.DecimalPlaces = 2
        Me.cbxCredit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCredit.EnforceDecimalPlaces = False
        Me.cbxCredit.Location = New System.Drawing.Point(520, 0)
        Me.cbxCredit.Name = "cbxCredit"
        Me.cbxCredit.Size = New System.Drawing.Size(90, 21)
        Me.cbxCredit.TabIndex = 4
        Me.cbxCredit.Text = "$ 0.00"
        Me.cbxCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxCredit, "Please enter the credit amount of this line")
        '
        'cboTax
        '
        Me.cboTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTax.Location = New System.Drawing.Point(616, 0)
        Me.cboTax.Name = "cboTax"
        Me.cboTax.Size = New System.Drawing.Size(72, 21)
        Me.cboTax.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cboTax, "Please select a consumption or sales tax from this line if applicable")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'JournalLine
        '
        Me.Controls.Add(Me.cboTax)
        Me.Controls.Add(Me.cbxCredit)
        Me.Controls.Add(Me.cbxDebit)
        Me.Controls.Add(Me.aclAccount)
        Me.Controls.Add(Me.cboAsset)
        Me.Controls.Add(Me.cboInvestor)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "JournalLine"
        Me.Size = New System.Drawing.Size(688, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As ManageInvestToolTip

End Class
