' Holds the state fields and designer-declared controls of a Windows Forms window for adding or
' managing a FinancialStandard, made up of a tree view, three tab pages, a chart and many entry
' fields. The constructor builds the controls first and only then adjusts them: it applies
' Utilities.SetToLocal to the form, gives the three tab pages the same background colour and
' empties the chart. Dispose frees the designer component container before handing off to the base
' form. The private fields hold the form's mode, the asset being shown, a class number, a state
' string and a tree node, and all start out as their type defaults.
#Region " Imports "

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

#End Region

#Region " Constants "


#End Region

Partial Public Class FrmAddManageFinancialStandard
    Inherits System.Windows.Forms.Form

#Region " Class Scope Variables "

    ''' <summary>
    ''' No value is set here, so the mode starts at the enum's zero member until something assigns
    ''' it.
    ''' </summary>
    Private enuMode As FormMode

    ''' <summary>
    ''' Starts as Nothing, so any code that reads it before an asset is assigned must check for
    ''' Nothing first.
    ''' </summary>
    Private objCurrentAsset As FinancialStandard

    ''' <summary>
    ''' Both string fields start as Nothing rather than as an empty string, so comparisons should
    ''' allow for Nothing.
    ''' </summary>
    Private strAssetClassNumber As String
    Private StrFormState As String
    ''' <summary>
    ''' Only its TreeNode type is fixed here. It starts as Nothing, just as the other reference
    ''' fields do.
    ''' </summary>
    Private NdSelectedNode As TreeNode
    ' Set while DrawTree clears the tree: Mono selects other nodes as it removes them.
    Private blnDrawingTree As Boolean

#End Region

#Region " Methods "

    ''' <summary>
    ''' Builds the form's controls, then changes their settings, so the order of the steps below
    ''' matters.
    ''' </summary>
    Public Sub New()
        ' The base Form constructor runs first, so the window exists before any controls are added
        ' to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Called only after InitializeComponent, because before that point every control field is
        ' still Nothing and SetToLocal would find no controls to act on.
        Utilities.SetToLocal(Me)

        'Set control colours
        Me.tbpAdditional.BackColor = SystemColors.Control
        ' All three tab pages are set to SystemColors.Control, so they match the standard control
        ' colour instead of the tab page default.
        Me.tbpChart.BackColor = SystemColors.Control
        Me.tbpMain.BackColor = SystemColors.Control

        ' Clearing the chart's data here means the chart tab opens with no data series. Without
        ' this step, any data left from the designer setup would show first.
        Me.chtStockPriceAndHolding.Data.Clear()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the call comes from the finalizer, and then the managed
        ' components must not be touched, so only the True path frees them.
        If disposing Then
            ' components stays Nothing when the designer created no container, and this check
            ' avoids a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base form always releases its own resources, whatever the
        ' value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler written with a Handles clause for
    ''' one of them is attached automatically when InitializeComponent assigns the field. If the
    ''' field is replaced with a new control, the handler moves to the new control.
    ''' </summary>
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
    Friend WithEvents cmbPurchaseType As System.Windows.Forms.ComboBox
    Friend WithEvents lnkClearGICS As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBrowseGICS As System.Windows.Forms.LinkLabel
    Friend WithEvents txtGICS As System.Windows.Forms.TextBox
    Friend WithEvents cmbExchanges As System.Windows.Forms.ComboBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDisplayedAs As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtShortName As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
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
    ''' <summary>
    ''' ctrAttachments and the other controls of custom types, such as CurrencyBox, DateControl,
    ''' DecimalTextBox and BusinessCardLine, are also created by InitializeComponent. Their own
    ''' behaviour is defined outside this form.
    ''' </summary>
    Friend WithEvents ctrAttachments As AttachmentsControl
    Friend WithEvents cmbBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTransactionToGenerate As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCapitalisedCost As CurrencyBox
    Friend WithEvents cbxTaxPaid As CurrencyBox
    Friend WithEvents cbxBrokerage As CurrencyBox
    Friend WithEvents cbxCostPerUnit As CurrencyBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lnkBrowseCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdLoadGraph As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents dteLoadStart As DateControl
    Friend WithEvents dteLoadEnd As DateControl
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents lblUserDefInfo As System.Windows.Forms.Label
    Friend WithEvents dtePurchase As DateControl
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
    Friend WithEvents cbxTaxAmountOnPurchase As CurrencyBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbTaxOnPurchasePrice As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents grpRevaluations As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtRevalHistory As System.Windows.Forms.TextBox
    Friend WithEvents tbpChart As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The chart control that the constructor empties at startup. It sits on the tbpChart page,
    ''' next to the start and end date controls and btnDrawChart.
    ''' </summary>
    Friend WithEvents chtStockPriceAndHolding As DravoTec.WinForms.Chart
    Friend WithEvents btnDrawChart As System.Windows.Forms.Button
    Friend WithEvents dclChartEndDate As DateControl
    Friend WithEvents dclChartStartDate As DateControl
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblChartLoadingInfo As System.Windows.Forms.Label
    ''' <summary>
    ''' The form's tooltip is a ManageInvestToolTip rather than the standard ToolTip type.
    ''' </summary>
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents btnCloseShortPosition As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents pnlShortPositionClosures As System.Windows.Forms.Panel
    Friend WithEvents lnkCloseShortPosition As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkAddMore As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Last of the designer-declared controls. Like all of them, it stays Nothing until
    ''' InitializeComponent runs in the constructor.
    ''' </summary>
    Friend WithEvents grpShortPositionClosings As System.Windows.Forms.GroupBox

#End Region

End Class
