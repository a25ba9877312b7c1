Partial Public Class FrmAddManageFinancialDerivative
    Inherits System.Windows.Forms.Form

#Region " Control Links "
    Friend WithEvents dtxNumberOfContracts As DecimalTextBox
    Friend WithEvents ctxStrikePrice As CurrencyBox
    Friend WithEvents dctExpiryDate As DateControl
    Friend WithEvents dtxUnitsCoveredPerContract As DecimalTextBox
    Friend WithEvents cmbDerivativeExchange As System.Windows.Forms.ComboBox
    Friend WithEvents txtDerivativeCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDisplayedAs As System.Windows.Forms.TextBox
    Friend WithEvents ctxTotalPremium As CurrencyBox
    Friend WithEvents ctxBrokerage As CurrencyBox
    Friend WithEvents cmbTaxOnBrokerage As System.Windows.Forms.ComboBox
    Friend WithEvents ctxTaxAmountOnBrokerage As CurrencyBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbUnderlyingExchange As System.Windows.Forms.ComboBox
    Friend WithEvents lblExchange As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblCodeShortname As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbPutCall As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ctrAttachments As AttachmentsControl
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents dctDateTakenWritten As DateControl
    Friend WithEvents cmbUnderlyingAssetClass As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBankAccountToUse As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTransactionToGenerate As System.Windows.Forms.ComboBox
    Friend WithEvents txtUnderlyingCodeOrShortname As System.Windows.Forms.TextBox
    Friend WithEvents pnlAssetAllocation As System.Windows.Forms.Panel
    Friend WithEvents lblUserDefInfo As System.Windows.Forms.Label
    Friend WithEvents pnlOwnership As System.Windows.Forms.Panel
    Friend WithEvents pnlOwnershipTable As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents bclAdvisor As BusinessCardLine
    Friend WithEvents bclBroker As BusinessCardLine
    Friend WithEvents bclFundManager As BusinessCardLine
    Friend WithEvents dtxOwnershipTableTotal As DecimalTextBox
    Friend WithEvents dtxAllocationTotal As DecimalTextBox
#End Region

End Class
