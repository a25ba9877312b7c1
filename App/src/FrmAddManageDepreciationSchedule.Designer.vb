<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddManageDepreciationSchedule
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
        Me.lblAsset = New System.Windows.Forms.Label
        Me.lstItems = New System.Windows.Forms.ListBox
        Me.grpItem = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbxCost = New CurrencyBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbxOpeningAdjustableValue = New CurrencyBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxSalvageValue = New CurrencyBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtxEffectiveLife = New DecimalTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtxRate = New DecimalTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbMethod = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtxNonTaxableUse = New DecimalTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.dctReadyForUse = New DateControl
        Me.btnAddItem = New System.Windows.Forms.Button
        Me.btnRemoveItem = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAsset
        '
        Me.lblAsset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAsset.Location = New System.Drawing.Point(12, 9)
        Me.lblAsset.Size = New System.Drawing.Size(560, 23)
        Me.lblAsset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAsset.Name = "lblAsset"
        Me.lblAsset.TabIndex = 0
        '
        'lstItems
        '
        Me.lstItems.Location = New System.Drawing.Point(12, 40)
        Me.lstItems.Size = New System.Drawing.Size(200, 290)
        Me.lstItems.Name = "lstItems"
        Me.lstItems.TabIndex = 1
        '
        'grpItem
        '
        Me.grpItem.Controls.Add(Me.Label1)
        Me.grpItem.Controls.Add(Me.txtDescription)
        Me.grpItem.Controls.Add(Me.Label2)
        Me.grpItem.Controls.Add(Me.cbxCost)
        Me.grpItem.Controls.Add(Me.Label3)
        Me.grpItem.Controls.Add(Me.cbxOpeningAdjustableValue)
        Me.grpItem.Controls.Add(Me.Label4)
        Me.grpItem.Controls.Add(Me.cbxSalvageValue)
        Me.grpItem.Controls.Add(Me.Label5)
        Me.grpItem.Controls.Add(Me.dtxEffectiveLife)
        Me.grpItem.Controls.Add(Me.Label6)
        Me.grpItem.Controls.Add(Me.dtxRate)
        Me.grpItem.Controls.Add(Me.Label7)
        Me.grpItem.Controls.Add(Me.cmbMethod)
        Me.grpItem.Controls.Add(Me.Label8)
        Me.grpItem.Controls.Add(Me.dtxNonTaxableUse)
        Me.grpItem.Controls.Add(Me.Label9)
        Me.grpItem.Controls.Add(Me.dctReadyForUse)
        Me.grpItem.Controls.Add(Me.btnAddItem)
        Me.grpItem.Location = New System.Drawing.Point(224, 34)
        Me.grpItem.Size = New System.Drawing.Size(348, 300)
        Me.grpItem.Text = "Depreciation item"
        Me.grpItem.Name = "grpItem"
        Me.grpItem.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Size = New System.Drawing.Size(160, 23)
        Me.Label1.Text = "Description: *"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(172, 21)
        Me.txtDescription.Size = New System.Drawing.Size(164, 20)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 47)
        Me.Label2.Size = New System.Drawing.Size(160, 23)
        Me.Label2.Text = "Cost: *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        '
        'cbxCost
        '
        Me.cbxCost.Location = New System.Drawing.Point(172, 48)
        Me.cbxCost.Size = New System.Drawing.Size(164, 20)
        Me.cbxCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cbxCost.Name = "cbxCost"
        Me.cbxCost.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 74)
        Me.Label3.Size = New System.Drawing.Size(160, 23)
        Me.Label3.Text = "Opening adjustable value:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 7
        '
        'cbxOpeningAdjustableValue
        '
        Me.cbxOpeningAdjustableValue.Location = New System.Drawing.Point(172, 75)
        Me.cbxOpeningAdjustableValue.Size = New System.Drawing.Size(164, 20)
        Me.cbxOpeningAdjustableValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cbxOpeningAdjustableValue.Name = "cbxOpeningAdjustableValue"
        Me.cbxOpeningAdjustableValue.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 101)
        Me.Label4.Size = New System.Drawing.Size(160, 23)
        Me.Label4.Text = "Salvage value:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 9
        '
        'cbxSalvageValue
        '
        Me.cbxSalvageValue.Location = New System.Drawing.Point(172, 102)
        Me.cbxSalvageValue.Size = New System.Drawing.Size(164, 20)
        Me.cbxSalvageValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cbxSalvageValue.Name = "cbxSalvageValue"
        Me.cbxSalvageValue.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 128)
        Me.Label5.Size = New System.Drawing.Size(160, 23)
        Me.Label5.Text = "Effective life (years): *"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 11
        '
        'dtxEffectiveLife
        '
        Me.dtxEffectiveLife.Location = New System.Drawing.Point(172, 129)
        Me.dtxEffectiveLife.Size = New System.Drawing.Size(164, 20)
        Me.dtxEffectiveLife.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dtxEffectiveLife.Name = "dtxEffectiveLife"
        Me.dtxEffectiveLife.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 155)
        Me.Label6.Size = New System.Drawing.Size(160, 23)
        Me.Label6.Text = "Rate (%): *"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 13
        '
        'dtxRate
        '
        Me.dtxRate.Location = New System.Drawing.Point(172, 156)
        Me.dtxRate.Size = New System.Drawing.Size(164, 20)
        Me.dtxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dtxRate.Name = "dtxRate"
        Me.dtxRate.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 182)
        Me.Label7.Size = New System.Drawing.Size(160, 23)
        Me.Label7.Text = "Method:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 15
        '
        'cmbMethod
        '
        Me.cmbMethod.Location = New System.Drawing.Point(172, 183)
        Me.cmbMethod.Size = New System.Drawing.Size(164, 21)
        Me.cmbMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMethod.Name = "cmbMethod"
        Me.cmbMethod.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 209)
        Me.Label8.Size = New System.Drawing.Size(160, 23)
        Me.Label8.Text = "Non-taxable use (%):"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 17
        '
        'dtxNonTaxableUse
        '
        Me.dtxNonTaxableUse.Location = New System.Drawing.Point(172, 210)
        Me.dtxNonTaxableUse.Size = New System.Drawing.Size(164, 20)
        Me.dtxNonTaxableUse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dtxNonTaxableUse.Name = "dtxNonTaxableUse"
        Me.dtxNonTaxableUse.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 236)
        Me.Label9.Size = New System.Drawing.Size(160, 23)
        Me.Label9.Text = "Ready for use: *"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 19
        '
        'dctReadyForUse
        '
        Me.dctReadyForUse.Location = New System.Drawing.Point(172, 237)
        Me.dctReadyForUse.Size = New System.Drawing.Size(128, 24)
        Me.dctReadyForUse.Name = "dctReadyForUse"
        Me.dctReadyForUse.TabIndex = 20
        '
        'btnAddItem
        '
        Me.btnAddItem.Location = New System.Drawing.Point(172, 268)
        Me.btnAddItem.Size = New System.Drawing.Size(80, 25)
        Me.btnAddItem.Text = "Add Item"
        Me.btnAddItem.UseVisualStyleBackColor = True
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.TabIndex = 21
        '
        'btnRemoveItem
        '
        Me.btnRemoveItem.Location = New System.Drawing.Point(12, 342)
        Me.btnRemoveItem.Size = New System.Drawing.Size(100, 25)
        Me.btnRemoveItem.Text = "Remove Item"
        Me.btnRemoveItem.UseVisualStyleBackColor = True
        Me.btnRemoveItem.Name = "btnRemoveItem"
        Me.btnRemoveItem.TabIndex = 22
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(416, 342)
        Me.btnSave.Size = New System.Drawing.Size(75, 25)
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 23
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(497, 342)
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 24
        '
        'FrmAddManageDepreciationSchedule
        '
        Me.AcceptButton = Me.btnSave
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(584, 379)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnRemoveItem)
        Me.Controls.Add(Me.grpItem)
        Me.Controls.Add(Me.lstItems)
        Me.Controls.Add(Me.lblAsset)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAddManageDepreciationSchedule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Depreciation Schedule"
        Me.grpItem.ResumeLayout(False)
        Me.grpItem.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAsset As System.Windows.Forms.Label
    Friend WithEvents lstItems As System.Windows.Forms.ListBox
    Friend WithEvents grpItem As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxCost As CurrencyBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxOpeningAdjustableValue As CurrencyBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxSalvageValue As CurrencyBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtxEffectiveLife As DecimalTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtxRate As DecimalTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtxNonTaxableUse As DecimalTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dctReadyForUse As DateControl
    Friend WithEvents btnAddItem As System.Windows.Forms.Button
    Friend WithEvents btnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
