<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JournalEntry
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.chkReconcile = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbInvestor = New System.Windows.Forms.ComboBox
        Me.cmbAsset = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbTax = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.curCredit = New CurrencyBox
        Me.curDebit = New CurrencyBox
        Me.account = New AccountLine
        Me.dteTransDate = New DateControl
        Me.cmbTransType = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Date"
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(268, 32)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(306, 20)
        Me.txtMemo.TabIndex = 2
        '
        'chkReconcile
        '
        Me.chkReconcile.AutoSize = True
        Me.chkReconcile.Location = New System.Drawing.Point(590, 34)
        Me.chkReconcile.Name = "chkReconcile"
        Me.chkReconcile.Size = New System.Drawing.Size(99, 17)
        Me.chkReconcile.TabIndex = 6
        Me.chkReconcile.Text = "Reconcile Now"
        Me.chkReconcile.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Investor"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(265, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Memo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(132, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Transaction Type"
        '
        'cmbInvestor
        '
        Me.cmbInvestor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvestor.FormattingEnabled = True
        Me.cmbInvestor.Location = New System.Drawing.Point(12, 79)
        Me.cmbInvestor.Name = "cmbInvestor"
        Me.cmbInvestor.Size = New System.Drawing.Size(112, 21)
        Me.cmbInvestor.TabIndex = 3
        '
        'cmbAsset
        '
        Me.cmbAsset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsset.FormattingEnabled = True
        Me.cmbAsset.Location = New System.Drawing.Point(135, 79)
        Me.cmbAsset.Name = "cmbAsset"
        Me.cmbAsset.Size = New System.Drawing.Size(121, 21)
        Me.cmbAsset.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(132, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Asset"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(265, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Account"
        '
        'cmbTax
        '
        Me.cmbTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTax.FormattingEnabled = True
        Me.cmbTax.Location = New System.Drawing.Point(590, 75)
        Me.cmbTax.Name = "cmbTax"
        Me.cmbTax.Size = New System.Drawing.Size(73, 21)
        Me.cmbTax.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(587, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Tax"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(745, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "CR"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(666, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "DR"
        '
        'lblLine
        '
        Me.lblLine.AutoSize = True
        Me.lblLine.Location = New System.Drawing.Point(9, 103)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(817, 13)
        Me.lblLine.TabIndex = 21
        Me.lblLine.Text = "________________________________________________________________________________" & _
            "_______________________________________________________"
        '
        'curCredit
        '
        Me.curCredit.DecimalPlaces = 0
        Me.curCredit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curCredit.EnforceDecimalPlaces = False
        Me.curCredit.Location = New System.Drawing.Point(748, 75)
        Me.curCredit.Name = "curCredit"
        Me.curCredit.Size = New System.Drawing.Size(73, 20)
        Me.curCredit.TabIndex = 9
        Me.curCredit.Text = "$ 0.00"
        Me.curCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curDebit
        '
        Me.curDebit.DecimalPlaces = 0
        Me.curDebit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curDebit.EnforceDecimalPlaces = False
        Me.curDebit.Location = New System.Drawing.Point(669, 75)
        Me.curDebit.Name = "curDebit"
        Me.curDebit.Size = New System.Drawing.Size(73, 20)
        Me.curDebit.TabIndex = 8
        Me.curDebit.Text = "$ 0.00"
        Me.curDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'account
        '
        Me.account.Account = Nothing
        Me.account.AccountNumber = ""
        Me.account.Filter = AccountPickerFilter.None
        Me.account.Location = New System.Drawing.Point(268, 79)
        Me.account.Name = "account"
        Me.account.Size = New System.Drawing.Size(306, 24)
        Me.account.TabIndex = 5
        Me.account.ToolTip_Browse = ""
        Me.account.ToolTip_TextBox = ""
        '
        'dteTransDate
        '
        Me.dteTransDate.DateValue = New Date(CType(0, Long))
        Me.dteTransDate.Location = New System.Drawing.Point(12, 32)
        Me.dteTransDate.Name = "dteTransDate"
        Me.dteTransDate.ReadOnly = False
        Me.dteTransDate.SeparatorCharacter = "/"
        Me.dteTransDate.Size = New System.Drawing.Size(112, 24)
        Me.dteTransDate.TabIndex = 0
        Me.dteTransDate.ToolTipText = ""
        '
        'cmbTransType
        '
        Me.cmbTransType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransType.FormattingEnabled = True
        Me.cmbTransType.Location = New System.Drawing.Point(135, 32)
        Me.cmbTransType.Name = "cmbTransType"
        Me.cmbTransType.Size = New System.Drawing.Size(121, 21)
        Me.cmbTransType.TabIndex = 1
        '
        'JournalEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.curCredit)
        Me.Controls.Add(Me.curDebit)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbTax)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.account)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbAsset)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbInvestor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkReconcile)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.cmbTransType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dteTransDate)
        Me.Name = "JournalEntry"
        Me.Size = New System.Drawing.Size(840, 128)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dteTransDate As DateControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents chkReconcile As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbInvestor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAsset As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents account As AccountLine
    Friend WithEvents cmbTax As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents curDebit As CurrencyBox
    Friend WithEvents curCredit As CurrencyBox
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents cmbTransType As System.Windows.Forms.ComboBox

End Class
