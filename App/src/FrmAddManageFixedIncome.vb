' Declares the controls and private state of a Windows Forms form for entering or editing one
' fixed-income holding. It covers maturity, coupon, face value, yield and accrued income inputs,
' along with purchase, tax, allocation, ownership, revaluation and attachment sections. Every
' control is a Friend WithEvents field, so methods of this class can bind to its events with
' Handles clauses, and assigning a new control to a field moves those handlers to it. Alongside
' the controls, the class keeps the form's mode, the asset being worked on, an asset class number,
' a form state string and a selected tree node for its members to share.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAddManageFixedIncome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The import above brings nested classes of VisualStyleElement, such as Button, TextBox,
    ''' ComboBox and Label, into scope by their short names. For that reason the standard control
    ''' fields spell out System.Windows.Forms, and new fields of these kinds should do the same so
    ''' the name resolves to the WinForms control.
    ''' </summary>
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grpRevaluations As System.Windows.Forms.GroupBox
    Friend WithEvents txtRevalHistory As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' The maturity and first-coupon dates use the same DateControl type as dtePurchase and the
    ''' graph range dates further down, not the standard DateTimePicker.
    ''' </summary>
    Friend WithEvents dteMaturity As DateControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dteFirstCoupon As DateControl
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' The payment interval, yield to maturity and coupon rate are DecimalTextBox fields, while
    ''' money amounts such as face value and accrued income bought use CurrencyBox. A new numeric
    ''' input should follow the same split between plain decimals and currency values.
    ''' </summary>
    Friend WithEvents dtxPaymentInterval As DecimalTextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cbxFaceValue As CurrencyBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ctxAcrruedIncomeBought As CurrencyBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents dtxYieldToMaturity As DecimalTextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtISIN As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents dtxCouponRate As DecimalTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents aclAccruedIncome As AccountLine
    Friend WithEvents Label41 As System.Windows.Forms.Label

    'added to track edit mode or add mode of form
    Dim enuMode As FormMode

    ''' <summary>
    ''' This is a Private field without WithEvents, so no Handles clause can bind to events of the
    ''' asset it holds. It stays Nothing until a member of the class assigns it, so code reading it
    ''' must allow for the add case where nothing has been loaded.
    ''' </summary>
    Private objCurrentAsset As FinancialFixedIncome
    '----------------------------------------------------------------------

    Friend WithEvents cbxTaxAmountOnPurchase As CurrencyBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbTaxOnPurchasePrice As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents btnCloseShortPosition As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents pnlShortPositionClosures As System.Windows.Forms.Panel
    Friend WithEvents lnkCloseShortPosition As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkAddMore As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' strAssetClassNumber, StrFormState and NdSelectedNode are private and start as Nothing, so
    ''' only members of this class set or read them. Any read before assignment sees Nothing.
    ''' </summary>
    Private strAssetClassNumber As String
    Private StrFormState As String
    Private NdSelectedNode As System.Windows.Forms.TreeNode

    ''' <summary>
    ''' This IContainer holds components owned by the form. It is declared without WithEvents and
    ''' remains Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents tbcMain As System.Windows.Forms.TabControl
    Friend WithEvents tbpMain As System.Windows.Forms.TabPage
    Friend WithEvents tbpAdditional As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbExchanges As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDisplayedAs As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtShortname As System.Windows.Forms.TextBox
    Friend WithEvents txtCUISP As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlAssetAllocation As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbTaxOnBrokerage As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pnlUserDefined As System.Windows.Forms.Panel
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlOwnership As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ctrAttachments As AttachmentsControl
    Friend WithEvents cmbBankAccount As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Both combo boxes are WithEvents fields like the rest, so a selection change on either can
    ''' drive other controls through a Handles clause.
    ''' </summary>
    Friend WithEvents cmbTransactionToGenerate As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCapitalisedCost As CurrencyBox
    Friend WithEvents cbxTaxPaid As CurrencyBox
    Friend WithEvents cbxBrokerage As CurrencyBox
    Friend WithEvents cbxCostPerUnit As CurrencyBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdLoadGraph As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' dteLoadStart and dteLoadEnd are a separate pair of DateControl fields from the asset's own
    ''' dates. Changing them does not alter dtePurchase, dteMaturity or dteFirstCoupon.
    ''' </summary>
    Friend WithEvents dteLoadStart As DateControl
    Friend WithEvents dteLoadEnd As DateControl
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents lblUserDefInfo As System.Windows.Forms.Label
    ''' <summary>
    ''' dtePurchase is a DateControl WithEvents field like the maturity and coupon dates, so
    ''' purchase-date handlers bind the same way as theirs.
    ''' </summary>
    Friend WithEvents dtePurchase As DateControl

End Class
