Partial Public Class ReceiptPaymentLine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents cboInvestor As System.Windows.Forms.ComboBox
    Friend WithEvents cboAsset As System.Windows.Forms.ComboBox
    Friend WithEvents aclAccount As AccountLine
    Friend WithEvents cboTax As System.Windows.Forms.ComboBox
    Friend WithEvents cbxAmount As CurrencyBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cboInvestor = New System.Windows.Forms.ComboBox
        Me.cboAsset = New System.Windows.Forms.ComboBox
        Me.aclAccount = New AccountLine
        Me.cbxAmount = New CurrencyBox()
        Me.cboTax = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        'cboInvestor
        '
        Me.cboInvestor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInvestor.Location = New System.Drawing.Point(0, 0)
        Me.cboInvestor.Name = "cboInvestor"
        Me.cboInvestor.Size = New System.Drawing.Size(120, 21)
        Me.cboInvestor.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cboInvestor, "If applicable, please select the investor associated with this line")
        '
        'cboAsset
        '
        Me.cboAsset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAsset.Location = New System.Drawing.Point(128, 0)
        Me.cboAsset.Name = "cboAsset"
        Me.cboAsset.Size = New System.Drawing.Size(112, 21)
        Me.cboAsset.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboAsset, "If applicable, please select the asset associated with this line")
        '
        'aclAccount
        '
        Me.aclAccount.Account = Nothing
        Me.aclAccount.AccountNumber = ""
        Me.aclAccount.Filter = AccountPickerFilter.None
        Me.aclAccount.Location = New System.Drawing.Point(248, 0)
        Me.aclAccount.Name = "aclAccount"
        Me.aclAccount.Size = New System.Drawing.Size(216, 24)
        Me.aclAccount.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.aclAccount, "Please select the account to use on this line")
        Me.aclAccount.ToolTip_Browse = "Click here to browse the available accounts"
        Me.aclAccount.ToolTip_TextBox = "Please select the account to use on this line"
        '
        'cbxAmount
        '
        Me.cbxAmount.DecimalPlaces = 2
        Me.cbxAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAmount.EnforceDecimalPlaces = False
        Me.cbxAmount.Location = New System.Drawing.Point(472, 0)
        Me.cbxAmount.Name = "cbxAmount"
        Me.cbxAmount.Size = New System.Drawing.Size(128, 21)
        Me.cbxAmount.TabIndex = 3
        Me.cbxAmount.Text = "$ 0.00"
        Me.cbxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxAmount, "Please enter the amount for this line, including any consumption or sales taxes")
        '
        'cboTax
        '
        Me.cboTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTax.Location = New System.Drawing.Point(616, 0)
        Me.cboTax.Name = "cboTax"
        Me.cboTax.Size = New System.Drawing.Size(72, 21)
        Me.cboTax.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cboTax, "Please select a consumption or sales tax if applicable")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ReceiptPaymentLine
        '
        Me.Controls.Add(Me.cboTax)
        Me.Controls.Add(Me.cbxAmount)
        Me.Controls.Add(Me.aclAccount)
        Me.Controls.Add(Me.cboAsset)
        Me.Controls.Add(Me.cboInvestor)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ReceiptPaymentLine"
        Me.Size = New System.Drawing.Size(688, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
