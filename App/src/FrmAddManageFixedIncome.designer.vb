Partial Class FrmAddManageFixedIncome
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtxNumberOfUnits As DecimalTextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents lblTrans As System.Windows.Forms.Label
    Friend WithEvents pnlOwnershipTable As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtOwnershipTableTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblAssetDisplay As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents bclFundManager As BusinessCardLine
    Friend WithEvents bclBroker As BusinessCardLine
    Friend WithEvents bclAdvisor As BusinessCardLine
    Friend WithEvents grpShortPositionClosings As System.Windows.Forms.GroupBox
End Class
