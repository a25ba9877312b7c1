Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatchJournalEntry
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BatchJournalEntry))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.cmbBankAccount = New System.Windows.Forms.ComboBox
    Me.btnClearSaved = New System.Windows.Forms.Button
    Me.pnlJournals = New System.Windows.Forms.Panel
    Me.btnAdd = New System.Windows.Forms.Button
    Me.btnClear = New System.Windows.Forms.Button
    Me.btnSave = New System.Windows.Forms.Button
    Me.btnProcess = New System.Windows.Forms.Button
    Me.btnExit = New System.Windows.Forms.Button
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.lblBankDifference = New System.Windows.Forms.Label
    Me.curTotalCredit = New CurrencyBox
    Me.curTotalDebit = New CurrencyBox
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(850, 70)
    Me.GroupBox1.TabIndex = 1
    Me.GroupBox1.TabStop = false
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(16, 32)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(392, 23)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Batch General Journal Transactions"
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.Location = New System.Drawing.Point(25, 75)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(107, 13)
    Me.Label2.TabIndex = 0
    Me.Label2.Text = "Select bank account:"
    '
    'cmbBankAccount
    '
    Me.cmbBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbBankAccount.FormattingEnabled = true
    Me.cmbBankAccount.Location = New System.Drawing.Point(140, 75)
    Me.cmbBankAccount.Name = "cmbBankAccount"
    Me.cmbBankAccount.Size = New System.Drawing.Size(181, 21)
    Me.cmbBankAccount.TabIndex = 0
    '
    'btnClearSaved
    '
    Me.btnClearSaved.Image = Global.My.Resources.Resources.Document_1
    Me.btnClearSaved.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnClearSaved.Location = New System.Drawing.Point(337, 73)
    Me.btnClearSaved.Name = "btnClearSaved"
    Me.btnClearSaved.Size = New System.Drawing.Size(147, 25)
    Me.btnClearSaved.TabIndex = 1
    Me.btnClearSaved.Text = "       Clear saved settings"
    Me.btnClearSaved.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnClearSaved.UseVisualStyleBackColor = true
    Me.btnClearSaved.Visible = false
    '
    'pnlJournals
    '
    Me.pnlJournals.AutoScroll = true
    Me.pnlJournals.Location = New System.Drawing.Point(-1, 112)
    Me.pnlJournals.Name = "pnlJournals"
    Me.pnlJournals.Size = New System.Drawing.Size(869, 351)
    Me.pnlJournals.TabIndex = 2
    '
    'btnAdd
    '
    Me.btnAdd.Image = Global.My.Resources.Resources.Symbol_Add
    Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnAdd.Location = New System.Drawing.Point(28, 548)
    Me.btnAdd.Name = "btnAdd"
    Me.btnAdd.Size = New System.Drawing.Size(80, 25)
    Me.btnAdd.TabIndex = 5
    Me.btnAdd.Text = "       Add Line"
    Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnAdd.UseVisualStyleBackColor = true
    '
    'btnClear
    '
    Me.btnClear.Image = Global.My.Resources.Resources.Document_1
    Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnClear.Location = New System.Drawing.Point(114, 548)
    Me.btnClear.Name = "btnClear"
    Me.btnClear.Size = New System.Drawing.Size(91, 25)
    Me.btnClear.TabIndex = 6
    Me.btnClear.Text = "       Clear Fields"
    Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnClear.UseVisualStyleBackColor = true
    '
    'btnSave
    '
    Me.btnSave.Image = Global.My.Resources.Resources.Floppy
    Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnSave.Location = New System.Drawing.Point(211, 548)
    Me.btnSave.Name = "btnSave"
    Me.btnSave.Size = New System.Drawing.Size(115, 25)
    Me.btnSave.TabIndex = 7
    Me.btnSave.Text = "       Save Progress"
    Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnSave.UseVisualStyleBackColor = true
    Me.btnSave.Visible = false
    '
    'btnProcess
    '
    Me.btnProcess.Image = Global.My.Resources.Resources.Process
    Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnProcess.Location = New System.Drawing.Point(670, 548)
    Me.btnProcess.Name = "btnProcess"
    Me.btnProcess.Size = New System.Drawing.Size(80, 25)
    Me.btnProcess.TabIndex = 8
    Me.btnProcess.Text = "       Process"
    Me.btnProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnProcess.UseVisualStyleBackColor = true
    '
    'btnExit
    '
    Me.btnExit.Image = Global.My.Resources.Resources.Logout
    Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnExit.Location = New System.Drawing.Point(759, 548)
    Me.btnExit.Name = "btnExit"
    Me.btnExit.Size = New System.Drawing.Size(80, 25)
    Me.btnExit.TabIndex = 9
    Me.btnExit.Text = "       Exit"
    Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnExit.UseVisualStyleBackColor = true
    '
    'Label3
    '
    Me.Label3.AutoSize = true
    Me.Label3.Location = New System.Drawing.Point(620, 469)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(40, 13)
    Me.Label3.TabIndex = 12
    Me.Label3.Text = "Totals:"
    '
    'Label4
    '
    Me.Label4.AutoSize = true
    Me.Label4.Location = New System.Drawing.Point(562, 500)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(98, 13)
    Me.Label4.TabIndex = 13
    Me.Label4.Text = "Difference in bank:"
    '
    'lblBankDifference
    '
    Me.lblBankDifference.AutoSize = true
    Me.lblBankDifference.Location = New System.Drawing.Point(674, 500)
    Me.lblBankDifference.Name = "lblBankDifference"
    Me.lblBankDifference.Size = New System.Drawing.Size(72, 13)
    Me.lblBankDifference.TabIndex = 14
    Me.lblBankDifference.Text = "No difference"
    '
    'curTotalCredit
    '
    Me.curTotalCredit.DecimalPlaces = 0
    Me.curTotalCredit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
    Me.curTotalCredit.Enabled = false
    Me.curTotalCredit.EnforceDecimalPlaces = false
    Me.curTotalCredit.Location = New System.Drawing.Point(756, 469)
    Me.curTotalCredit.Name = "curTotalCredit"
    Me.curTotalCredit.Size = New System.Drawing.Size(73, 21)
    Me.curTotalCredit.TabIndex = 4
    Me.curTotalCredit.Text = "$ 0.00"
    Me.curTotalCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'curTotalDebit
    '
    Me.curTotalDebit.DecimalPlaces = 0
    Me.curTotalDebit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
    Me.curTotalDebit.Enabled = false
    Me.curTotalDebit.EnforceDecimalPlaces = false
    Me.curTotalDebit.Location = New System.Drawing.Point(677, 469)
    Me.curTotalDebit.Name = "curTotalDebit"
    Me.curTotalDebit.Size = New System.Drawing.Size(73, 21)
    Me.curTotalDebit.TabIndex = 3
    Me.curTotalDebit.Text = "$ 0.00"
    Me.curTotalDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'BatchJournalEntry
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(869, 591)
    Me.Controls.Add(Me.curTotalCredit)
    Me.Controls.Add(Me.curTotalDebit)
    Me.Controls.Add(Me.lblBankDifference)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.btnExit)
    Me.Controls.Add(Me.btnProcess)
    Me.Controls.Add(Me.btnSave)
    Me.Controls.Add(Me.btnClear)
    Me.Controls.Add(Me.btnAdd)
    Me.Controls.Add(Me.pnlJournals)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.btnClearSaved)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.cmbBankAccount)
    Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
    Me.Name = "BatchJournalEntry"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "BatchJournalEntry"
    Me.GroupBox1.ResumeLayout(false)
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents btnClearSaved As System.Windows.Forms.Button
    Friend WithEvents pnlJournals As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBankDifference As System.Windows.Forms.Label
    Friend WithEvents curTotalDebit As CurrencyBox
    Friend WithEvents curTotalCredit As CurrencyBox
End Class
