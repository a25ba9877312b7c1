' Declares the fields of a Windows Forms dialog class: its mode, the derivative object it works
' on, a state string, an asset class number, a list of chart values and a selected tree node. It
' also declares the controls the form shows, among them a chart, numeric axis bounds, currency
' boxes, combo boxes, a tree view and a tab control. The class is Partial, so these fields and
' WithEvents controls belong to every declaration of the same class compiled into the assembly,
' and handlers there can reach them by name. Reference-type fields other than the ArrayList hold
' Nothing until assigned.
Imports System.Math
Imports System.Data.SqlClient
Imports WinParts.GUIControls
Imports Infragistics.Win.UltraWinTree
Imports ManageInvest.UIHelper
Imports ManageInvest.Finance
Imports ManageInvest.Financial_Derivatives
Imports DravoTec.WinForms
Imports Microsoft.Win32

#Region "class frmAddManageFinancialDerivative"
Partial Public Class FrmAddManageFinancialDerivative
    Inherits System.Windows.Forms.Form

#Region "variables & objects (general)"

    ''' <summary>
    ''' An enum field with no initializer starts at the FormMode member whose underlying value is 0,
    ''' so the form has a mode before anything sets one.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' Starts as Nothing, so any member access on it before an object is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Private objCurrentAsset As FinancialDerivative
    ''' <summary>
    ''' Starts as Nothing rather than an empty string, so calling string methods on it before
    ''' assignment fails, while comparing it with = "" in Visual Basic treats Nothing as equal.
    ''' </summary>
    Private StrFormState As String

#End Region

#Region "Asset derivative variables"

    ''' <summary>
    ''' Kept as text, so comparison and sorting follow character order rather than numeric order:
    ''' "10" sorts before "9" unless the value is converted first.
    ''' </summary>
    Private strAssetClassNumber As String
    ''' <summary>
    ''' An ArrayList stores its items as Object, so each entry read back needs a cast, and nothing
    ''' stops entries of different types from being added.
    ''' </summary>
    Private colChartValueCollection As New ArrayList

#End Region

#Region "asset allocation component objects"

    ''' <summary>
    ''' Starts as Nothing, so code that reads the selection must allow for no node having been
    ''' chosen yet.
    ''' </summary>
    Private NdSelectedNode As TreeNode

#End Region

#Region "controls"

    ''' <summary>
    ''' Typed as an interface and never assigned here, so it stays Nothing until something creates
    ''' the container, and any disposal through it needs a Nothing check.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets methods in this class attach to a control's events through Handles
    ''' clauses. Assigning a new control to such a field moves those handlers to the new instance,
    ''' and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents tbpPayoff As System.Windows.Forms.TabPage
    Friend WithEvents grpDiagram As System.Windows.Forms.GroupBox
    Friend WithEvents chart1 As DravoTec.WinForms.Chart
    Friend WithEvents btnDrawNew As System.Windows.Forms.Button
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbChartPutCall As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbChartAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblGraphPremium As System.Windows.Forms.Label
    Friend WithEvents ctxChartPremium As CurrencyBox
    Friend WithEvents ctxChartStrikePrice As CurrencyBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtChartSeriesName As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnClearGraph As System.Windows.Forms.Button
    Friend WithEvents btnAddToExisting As System.Windows.Forms.Button
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblYMax As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown values are Decimal and are held between each control's Minimum and Maximum, so
    ''' axis bounds read from these four controls cannot leave those ranges. The order of
    ''' declaration here does not set their layout or tab order.
    ''' </summary>
    Friend WithEvents nudYMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudXMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudYMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRemoveLastAdded As System.Windows.Forms.Button
    Friend WithEvents nudXMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNetEffect As System.Windows.Forms.Button
    Friend WithEvents ctxTaxAmountOnPremium As CurrencyBox
    Friend WithEvents cmbTaxOnPremium As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblTaxOnPremium As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSettlement As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents aclIncome As AccountLine
    Friend WithEvents lblIncome As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRevalHistory As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ctxMarketValue As CurrencyBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAssetDisplay As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    ''' <summary>
    ''' The full namespace fixes this field to the Windows Forms tree view, whatever other imported
    ''' namespaces also define under a similar name.
    ''' </summary>
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tbcMain As System.Windows.Forms.TabControl
    Friend WithEvents tbpMain As System.Windows.Forms.TabPage
    Friend WithEvents tbpAdditional As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblPremium As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pnlUserDefined As System.Windows.Forms.Panel
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents cmbAction As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Friend makes each of these controls reachable from any code in the same assembly, not only
    ''' from this form.
    ''' </summary>
    Friend WithEvents txtAssociations As System.Windows.Forms.TextBox

#End Region

#Region "class frmAddManageInvestment control event-handlers"


#End Region
End Class
#End Region
