#Region "Imports statements"
Imports Microsoft.Practices.EnterpriseLibrary.Logging
#End Region

''' <summary>
''' One line of a sale showing a single holding. It works in editing mode, where figures are
''' calculated and can be overridden, or in viewing mode, where figures come from a saved inner
''' line.
''' </summary>
Public Class SaleDisplayLine

#Region "Public Properties"

#Region "Backing members to Public Properties"
    Private strAssetID As String
    Private decCostBase As Decimal
    Private decNumberOfUnitsHeldBeforeSaleOnLine As Decimal
    Private decNumberOfUnitsSoldOnLine As Decimal
    Private decProfitTotalOnLine As Decimal
    Private strRuleID As String
    Private decTaxableAmountOnLine As Decimal
    Private decNonTaxableAmountOnLine As Decimal
    Private decSalePricePerUnit As Decimal
#End Region

    Public Property AssetID() As String
        Get
            Return strAssetID
        End Get
        Set(ByVal value As String)
            strAssetID = value
        End Set
    End Property

    ''' <summary>
    ''' This is looked up on every read, so it follows the current entity's asset collection rather
    ''' than a stored reference.
    ''' </summary>
    Public ReadOnly Property Asset() As FinancialBase
        Get
            Return CurrentEntity.AssetCollection.GetObjectById(AssetID)
        End Get
    End Property

    Public Property CostBase() As Decimal
        Get
            Return decCostBase
        End Get
        Set(ByVal value As Decimal)
            decCostBase = value
        End Set
    End Property

    Public Property NumberOfUnitsHeldBeforeSale() As Decimal
        Get
            Return decNumberOfUnitsHeldBeforeSaleOnLine
        End Get
        Set(ByVal value As Decimal)
            decNumberOfUnitsHeldBeforeSaleOnLine = value
        End Set
    End Property

    Public Property NumberOfUnitsSold() As Decimal
        Get
            Return decNumberOfUnitsSoldOnLine
        End Get
        Set(ByVal value As Decimal)
            ' Amounts can only be typed over when units are being sold. A zero-unit line keeps
            ' both amount boxes read-only.
            If value <> 0 Then
                cbxNonTaxableTotal.ReadOnly = False
                cbxTaxableTotal.ReadOnly = False
            Else
                cbxNonTaxableTotal.ReadOnly = True
                cbxTaxableTotal.ReadOnly = True
            End If
            decNumberOfUnitsSoldOnLine = value
        End Set
    End Property

    Public Property ProfitTotal() As Decimal
        Get
            Return decProfitTotalOnLine
        End Get
        Set(ByVal value As Decimal)
            decProfitTotalOnLine = value
        End Set
    End Property

    Public Property RuleID() As String
        Get
            Return strRuleID
        End Get
        Set(ByVal value As String)
            strRuleID = value
        End Set
    End Property

    Public Property TaxableGainLossAmount() As Decimal
        Get
            Return decTaxableAmountOnLine
        End Get
        Set(ByVal value As Decimal)
            decTaxableAmountOnLine = value
        End Set
    End Property

    Public Property NonTaxableGainLossAmount() As Decimal
        Get
            Return decNonTaxableAmountOnLine
        End Get
        Set(ByVal value As Decimal)
            decNonTaxableAmountOnLine = value
        End Set
    End Property

    Public Property SalePricePerUnit() As Decimal
        Get
            Return decSalePricePerUnit
        End Get
        Set(ByVal value As Decimal)
            decSalePricePerUnit = value
        End Set
    End Property

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Only FrmSellFinancialStandard and FrmSellImportTransaction are recognised. Other owners get
    ''' no totals refresh, no sale date, no warnings and no sale figures in the profit explanation.
    ''' </summary>
    Private objReferenceToOwner As Form
    Private blnViewing As Boolean 'identifies non-editing state of this control to the load event

    Public Sub New(ByVal argAsset As FinancialBase, ByVal argDate As Date, ByVal argRef As Form)
        Call MyBase.New()

        'This call is required by the Windows Form Designer.
        Call InitializeComponent()

        blnViewing = False

        'Add any initialization after the InitializeComponent() call.
        With argAsset
            Me.AssetID = .ID
            Me.CostBase = .CostBasePerUnit
            Me.NumberOfUnitsHeldBeforeSale = .NumberOfUnitsOwned(argDate)
            ' Units that can be sold on this line are capped at today's holding when that is lower
            ' than the holding at the sale date.
            If argAsset.NumberOfUnitsOwned(Today) < .NumberOfUnitsOwned(argDate) Then
                'Warning - there are less units held today than units held at the given date
                'Selling some of those extra units could cause unforeseen consequences
                'Start with today's total as a baseline then build from there
                Me.NumberOfUnitsHeldBeforeSale = .NumberOfUnitsOwned(Today)
                'End date might be in the future - in which case this code could feasibly be executed.
            End If
        End With

        objReferenceToOwner = argRef

        ' The owner must be set before this, because Calculate asks the owner form to refresh its
        ' totals.
        Call UpdateLine()
    End Sub

    Public Sub New(ByVal argInnerLine As SaleRecordInnerLine, ByVal argSalePricePerUnit As Decimal, ByVal argRef As Form)
        MyBase.New()
        Call Me.InitializeComponent()

        blnViewing = True

        ' In viewing mode the calculation explanations are not offered, so double-click does
        ' nothing on the amount boxes.
        RemoveHandler Me.cbxTaxableTotal.DoubleClick, AddressOf Me.cbxTaxableTotal_DoubleClick
        RemoveHandler Me.cbxNonTaxableTotal.DoubleClick, AddressOf Me.cbxNonTaxableTotal_DoubleClick
        RemoveHandler Me.cbxProfitTotal.DoubleClick, AddressOf Me.cbxProfitTotal_DoubleClick

        objReferenceToOwner = argRef

        With argInnerLine
            Me.AssetID = .AssetID

            ' Index 0 stands for no rule everywhere in this class. In viewing mode the combo is
            ' filled here, because Load only fills it when editing.
            Me.cmbRuleApplied.Items.Add("-- None --")
            Dim objAvailableRule As CapitalGainRule
            For Each objAvailableRule In CurrentEntity.CapitalGainRuleCollection.Items
                '.Items (classwide function) will do filtering appropriate to this asset.
                Me.cmbRuleApplied.Items.Add(objAvailableRule)
            Next

            Dim sidBestRuleId As String
            sidBestRuleId = .RuleId
            If sidBestRuleId IsNot Nothing AndAlso sidBestRuleId.Trim.Length > 0 Then
                Dim crBestRule As CapitalGainRule
                crBestRule = CType(CurrentEntity.CapitalGainRuleCollection.GetObjectById(sidBestRuleId), CapitalGainRule)
                If crBestRule IsNot Nothing Then
                    Me.cmbRuleApplied.SelectedItem = crBestRule
                Else
                    'The rule may have been deleted: tell user and continue
                    MessageBox.Show("The capital gain rule used for " & .AssetLabelText & " for this sale could not be found. It may have been deleted.", "Capital gain rule not found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                Me.cmbRuleApplied.SelectedIndex = 0 'default to none
            End If

            ' Stored values are assigned after the rule is selected because selecting it raises
            ' SelectedIndexChanged, which recalculates with the still-empty fields. These lines
            ' overwrite that result.
            Me.CostBase = .CostBase
            Me.NumberOfUnitsHeldBeforeSale = .NumberOfUnitsHeldBeforeSale
            Me.NumberOfUnitsSold = .NumberOfUnitsSold
            Me.ProfitTotal = .ProfitTotal
            Me.TaxableGainLossAmount = .TaxableProfitLossAmount
            Me.NonTaxableGainLossAmount = .NonTaxableProfitLossAmount
            Me.ProfitTotal = .ProfitTotal
            Me.SalePricePerUnit = argSalePricePerUnit

            Me.lblAssetDisplay.Text = .AssetLabelText
            Me.cbxCostBase.DecimalValue = .CostBase
            Me.cbxCostBase.ReadOnly = True
            Me.cbxCostBase.BackColor = .CostBaseColor
            Me.dtxTotalNumberOfUnitsHeld.Text = .NumberOfUnitsHeldBeforeSale.ToString
            Me.dtxNumberOfUnitsSoldOnLine.Text = .NumberOfUnitsSold.ToString
            Me.dtxNumberOfUnitsSoldOnLine.ReadOnly = True
            Me.cbxProfitTotal.DecimalValue = .ProfitTotal
            Me.cbxTaxableTotal.DecimalValue = .TaxableProfitLossAmount
            ' This must come after the NumberOfUnitsSold assignment above, whose setter unlocks
            ' both amount boxes when units are nonzero.
            Me.cbxTaxableTotal.ReadOnly = True
            Me.cbxTaxableTotal.BackColor = .TaxableAmountColor
            Me.cbxNonTaxableTotal.DecimalValue = .NonTaxableProfitLossAmount
            Me.cbxNonTaxableTotal.ReadOnly = True
            Me.cbxNonTaxableTotal.BackColor = .NonTaxableAmountColor
        End With

    End Sub

    Private Sub SaleDisplayLine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'just loads cmbRuleApplied's data
        'Most of the time it will be just one rule, so not a problem

        If blnViewing = False Then
            'Only do this if it is in selling/adding mode (ie not viewing)
            Dim objAvailableRule As CapitalGainRule
            ' Index 0 stands for no rule. Selecting it below raises SelectedIndexChanged, which
            ' clears RuleID and runs the first calculation with the combo filled.
            cmbRuleApplied.Items.Add("-- None --")
            For Each objAvailableRule In CurrentEntity.CapitalGainRuleCollection.Items
                '.Items (classwide function) will do filtering appropriate to this asset.
                cmbRuleApplied.Items.Add(objAvailableRule)
            Next
            'Select default... none
            cmbRuleApplied.SelectedIndex = 0
        Else
            'disable only for viewing
            cmbRuleApplied.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only editing mode recalculates. Viewing keeps the amounts stored with the sale.
    ''' </summary>
    Public Sub UpdateLine()
        Dim objAsset As FinancialBase = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.AssetID)
        If objAsset IsNot Nothing Then
            Me.lblAssetDisplay.Text = objAsset.ToString
        Else
            ' A red line marks an asset ID that is no longer in the current entity's collection.
            Me.lblAssetDisplay.Text = "not found!"
            Me.BackColor = Color.Red
        End If
        Me.dtxTotalNumberOfUnitsHeld.Text = NumberOfUnitsHeldBeforeSale
        Me.cbxCostBase.DecimalValue = CostBase

        'Always display NumberOfUnitsSold as typed.

        If blnViewing = False Then
            'Only do this if it is in selling/adding mode (ie not viewing)
            Me.Calculate()
        End If
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub cbxCostBase_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCostBase.Leave
        ' Both sides are rounded to the places shown, so leaving the box with the same displayed
        ' value is not treated as a change. For example, a stored 1.23456 shown as 1.2346 stays
        ' unchanged. Wheat marks a value entered by hand.
        If Decimal.Round(cbxCostBase.DecimalValue, cbxCostBase.ActualDecimalPlaces) <> _
               Decimal.Round(CostBase, cbxCostBase.ActualDecimalPlaces) Then

            'cbxCostBase is being left to a different value
            CostBase = cbxCostBase.DecimalValue
            cbxCostBase.BackColor = Color.Wheat
            UpdateLine()
        End If

    End Sub

    'Change tooltip to cost base of line
    Private Sub cbxCostBase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCostBase.TextChanged
        ToolTip1.SetToolTip(cbxCostBase, "Cost Base to use for calculating Capital Gain or Loss for " & Me.lblAssetDisplay.Text & ": " & cbxCostBase.Text)

    End Sub

    Private Sub Calculate()
        'What variables do we need?

        'Sale Price Per Unit - external, set by line sale control
        'Number of Units Sold - on this line, use dtxNumberOfUnitsSoldOnLine
        'Cost Base Per Unit - on this line, use cbxCostBase

        'Mandatory local variables
        Dim decSalePricePerUnit As Decimal = (Me.SalePricePerUnit - Me.CostBase) * Me.NumberOfUnitsSold

        'Set ProfitTotal
        Me.ProfitTotal = decSalePricePerUnit


        Dim objCapitalGainRule As CapitalGainRule

        'Gather candidate (there is only one!) 

        If cmbRuleApplied.SelectedIndex <> 0 Then
            objCapitalGainRule = DirectCast(Me.cmbRuleApplied.SelectedItem, CapitalGainRule)
        End If

        'lookup final with rule:
        If Not objCapitalGainRule Is Nothing Then
            ' Taxable is the rule's per-unit taxable figure times units sold, and non-taxable is
            ' the rest of the profit. For example, with 1.00 per unit on 100 units, taxable is
            ' 100.00 and non-taxable is 100.00 of a 200.00 profit.
            Me.TaxableGainLossAmount = objCapitalGainRule.CalculateTaxablePerUnit(Me.AssetID, CostBase, SalePricePerUnit) * NumberOfUnitsSold
            Me.NonTaxableGainLossAmount = decSalePricePerUnit - Me.TaxableGainLossAmount
        Else
            Me.TaxableGainLossAmount = decSalePricePerUnit
            Me.NonTaxableGainLossAmount = 0
        End If

        'Total of taxable and nontaxable = profit
        decSalePricePerUnit = Me.TaxableGainLossAmount + Me.NonTaxableGainLossAmount
        Me.ProfitTotal = decSalePricePerUnit

        Me.cbxProfitTotal.DecimalValue = Me.ProfitTotal
        Me.cbxTaxableTotal.DecimalValue = Me.TaxableGainLossAmount
        Me.cbxNonTaxableTotal.DecimalValue = Me.NonTaxableGainLossAmount

        'Try to update the totals and write it back in

        If TypeOf objReferenceToOwner Is FrmSellFinancialStandard Then
            CType(objReferenceToOwner, FrmSellFinancialStandard).UpdateBottomTotals()
        ElseIf TypeOf objReferenceToOwner Is FrmSellImportTransaction Then
            CType(objReferenceToOwner, FrmSellImportTransaction).UpdateBottomTotals()
        End If

    End Sub

    Private Sub dtxNumberOfUnitsSoldOnLine_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxNumberOfUnitsSoldOnLine.TextChanged
        'We have changed the number of units to sell - either through something warranted (click from "all units" switch in form) or through a typo

        Me.NumberOfUnitsSold = CDec(dtxNumberOfUnitsSoldOnLine.Text)

        If NumberOfUnitsSold < 0 Then
            'Selling negative units is just confusing, therefore unacceptable.

            'Then push an error about how you need to sell more than zero units on a line.
            MessageBox.Show("Number of units sold may not be less than zero on any one line.", "Less than zero", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'Set the sale back to zero without re-entering this handler
            RemoveHandler dtxNumberOfUnitsSoldOnLine.TextChanged, AddressOf dtxNumberOfUnitsSoldOnLine_TextChanged
            dtxNumberOfUnitsSoldOnLine.Text = 0
            NumberOfUnitsSold = 0
            AddHandler dtxNumberOfUnitsSoldOnLine.TextChanged, AddressOf dtxNumberOfUnitsSoldOnLine_TextChanged
        End If

        ' This runs after the negative check, so a reset to zero is also held to the upper bound
        ' of units held before the sale.
        If NumberOfUnitsSold > NumberOfUnitsHeldBeforeSale Then
            'A user has just gone over selling the asset
            'Then push an error about how you need to sell less units on a line.
            MessageBox.Show("Number of units sold may not be more than the number of units held on the date of sale." & vbCrLf & vbCrLf & "You cannot sell more than " & NumberOfUnitsHeldBeforeSale & " units on this line.", "Too many units", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'Set the sale back to the maximum value without re-entering this handler
            RemoveHandler dtxNumberOfUnitsSoldOnLine.TextChanged, AddressOf dtxNumberOfUnitsSoldOnLine_TextChanged
            dtxNumberOfUnitsSoldOnLine.Text = NumberOfUnitsHeldBeforeSale
            NumberOfUnitsSold = NumberOfUnitsHeldBeforeSale
            AddHandler dtxNumberOfUnitsSoldOnLine.TextChanged, AddressOf dtxNumberOfUnitsSoldOnLine_TextChanged
        End If

        'Finally, update the right side (balances to be displayed)
        UpdateLine()

    End Sub

    Private Sub cmbRuleApplied_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRuleApplied.SelectedIndexChanged
        CheckRuleApplies()
        Calculate()
    End Sub

    Public Sub CheckRuleApplies()
        'Get the date from the appropriate BulkSale screen
        Dim datToUseForSale As Date = Nothing
        ' The sale date comes from whichever sell form owns the line. Any other owner leaves the
        ' date empty, and today is used instead.
        If TypeOf objReferenceToOwner Is FrmSellFinancialStandard Then
            datToUseForSale = CType(objReferenceToOwner, FrmSellFinancialStandard).dclSaleDate.DateValue
        ElseIf TypeOf objReferenceToOwner Is FrmSellImportTransaction Then
            datToUseForSale = CType(objReferenceToOwner, FrmSellImportTransaction).dclSaleDate.DateValue
        End If


        'Use today if there is no sale date or it is before 1900
        If datToUseForSale = Nothing OrElse datToUseForSale.Year < 1900 Then datToUseForSale = Today

        Dim objCapitalGainRule As CapitalGainRule
        If Me.cmbRuleApplied.SelectedIndex <> 0 Then 'if it is not set to none
            objCapitalGainRule = DirectCast(Me.cmbRuleApplied.SelectedItem, CapitalGainRule)

            Dim strWhyNotApplicable As String = _
                objCapitalGainRule.RuleApplicableToWithErrorString _
                (DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(AssetID), Asset), _
                datToUseForSale, Me.SalePricePerUnit)

            'if this rule isn't applicable, warn
            If strWhyNotApplicable.Trim.Length > 0 Then

                'figure out message
                Dim sbdWholeBlasted As New System.Text.StringBuilder
                sbdWholeBlasted.Append(objCapitalGainRule.NameOfMethod & " looks like it is not applicable to selling " & Me.lblAssetDisplay.Text & _
                               " on " & datToUseForSale.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & _
                               " for " & Utilities.FormatAsLocalCurrency(Me.SalePricePerUnit, 2) & " because " & _
                               vbCrLf & strWhyNotApplicable)


                sbdWholeBlasted.Append(vbCrLf & vbCrLf & "Do you wish to apply this rule anyway?")

                If TypeOf Me.objReferenceToOwner Is FrmSellFinancialStandard Then
                    Dim objOwner As FrmSellFinancialStandard
                    objOwner = CType(Me.objReferenceToOwner, FrmSellFinancialStandard)
                    ' The standard sell form warns only when adding a sale. The import form warns
                    ' in any mode unless warnings are suppressed.
                    If objOwner.Mode = FormMode.Add Then
                        If Not objOwner.chkSupressWarnings.Checked AndAlso _
                            MessageBox.Show(sbdWholeBlasted.ToString, "Capital Gain Rule Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                            'user declined to apply the rule
                            Me.cmbRuleApplied.SelectedIndex = 0
                            Exit Sub
                        End If
                    End If
                ElseIf TypeOf Me.objReferenceToOwner Is FrmSellImportTransaction Then
                    Dim objOwner As FrmSellImportTransaction
                    objOwner = CType(Me.objReferenceToOwner, FrmSellImportTransaction)

                    If Not objOwner.chkSupressWarnings.Checked AndAlso _
                            MessageBox.Show(sbdWholeBlasted.ToString, "Capital Gain Rule Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        'user declined to apply the rule
                        Me.cmbRuleApplied.SelectedIndex = 0
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' The none entry is a string, not a rule, so choosing it stores an empty RuleID.
        If TypeOf cmbRuleApplied.SelectedItem Is CapitalGainRule Then
            RuleID = DirectCast(cmbRuleApplied.SelectedItem, CapitalGainRule).ID
        Else
            RuleID = ""
        End If

    End Sub

    ''' <summary>
    ''' True asks the rule for the taxable side of the calculation. The non-taxable handler passes
    ''' False.
    ''' </summary>
    Private Sub cbxTaxableTotal_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxTaxableTotal.DoubleClick
        If cmbRuleApplied.SelectedIndex <> 0 Then
            Dim objCapitalGainRule As CapitalGainRule
            objCapitalGainRule = DirectCast(Me.cmbRuleApplied.SelectedItem, CapitalGainRule)
            MessageBox.Show(objCapitalGainRule.CalculationString(AssetID, Me.CostBase, Me.SalePricePerUnit, True, Me.NumberOfUnitsSold), "Calculation", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            MessageBox.Show("There is no capital gain rule selected, so all of the gain from this sale is taxable.", "Fully Taxable", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub cbxTaxableTotal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxTaxableTotal.Leave
        ' Only this amount is replaced. The non-taxable amount and the profit keep their values.
        If Decimal.Round(cbxTaxableTotal.DecimalValue, 2) <> _
               Decimal.Round(TaxableGainLossAmount, 2) Then
            'cbxTaxableTotal is being left to a different value
            TaxableGainLossAmount = cbxTaxableTotal.DecimalValue
            cbxTaxableTotal.BackColor = Color.Wheat
        End If
    End Sub

    Private Sub cbxNonTaxableTotal_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNonTaxableTotal.DoubleClick
        If cmbRuleApplied.SelectedIndex <> 0 Then
            Dim objCapitalGainRule As CapitalGainRule
            objCapitalGainRule = DirectCast(Me.cmbRuleApplied.SelectedItem, CapitalGainRule)
            MessageBox.Show(objCapitalGainRule.CalculationString(AssetID, Me.CostBase, Me.SalePricePerUnit, False, Me.NumberOfUnitsSold), "Calculation", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            MessageBox.Show("There is no capital gain rule selected, so all of the gain from this sale is taxable.", "Fully Taxable", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub cbxNonTaxableTotal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNonTaxableTotal.Leave
        ' Only this amount is replaced. The taxable amount and the profit keep their values.
        If Decimal.Round(cbxNonTaxableTotal.DecimalValue, 2) <> _
               Decimal.Round(NonTaxableGainLossAmount, 2) Then
            'cbxNonTaxableTotal is being left to a different value
            NonTaxableGainLossAmount = cbxNonTaxableTotal.DecimalValue
            cbxNonTaxableTotal.BackColor = Color.Wheat
        End If
    End Sub

    Private Sub cbxProfitTotal_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxProfitTotal.DoubleClick
        'This sub completely recreates, then calculates, the logic behind calculating profit.
        'It is done twice in this app:
        'On the calculation (needed to do taxable and nontaxable, you know)
        'and on the display (don't want to freak people out)
        'Part 1: setup: go from the raw data to the stuff we start with
        'Part 2: Divvy out sale proceeds
        'Part 3: Calculate taxable and nontaxable
        'Part 4: Display message box.

        'Part 1: Setup
        Dim decSalePricePerUnit, decCostOfSale, decTotalSaleExpense, decTaxAmountOnCostForThisLine As Decimal
        decSalePricePerUnit = 0
        ' With no units to sell on the owner form there is no per-unit figure to explain.
        If TypeOf Me.objReferenceToOwner Is FrmSellFinancialStandard AndAlso CDec(CType(Me.objReferenceToOwner, FrmSellFinancialStandard).dtxNumberOfUnitsSold.Text) = 0 Then Exit Sub
        If TypeOf Me.objReferenceToOwner Is FrmSellImportTransaction AndAlso CDec(CType(Me.objReferenceToOwner, FrmSellImportTransaction).dtxNumberOfUnitsSold.Text) = 0 Then Exit Sub
        If TypeOf Me.objReferenceToOwner Is FrmSellFinancialStandard Then
            ' This holds the total sale revenue, sale price x units sold on the owner form. For
            ' example, 12.00 x 100 = 1,200.00.
            decSalePricePerUnit = CType(Me.objReferenceToOwner, FrmSellFinancialStandard).cbxSalePrice.DecimalValue * CDec(CType(Me.objReferenceToOwner, FrmSellFinancialStandard).dtxNumberOfUnitsSold.Text)
        ElseIf TypeOf Me.objReferenceToOwner Is FrmSellImportTransaction Then
            decSalePricePerUnit = CType(Me.objReferenceToOwner, FrmSellImportTransaction).cbxSalePrice.DecimalValue * CDec(CType(Me.objReferenceToOwner, FrmSellImportTransaction).dtxNumberOfUnitsSold.Text)
        End If

        Dim objTaxType As ConsumptionTax = Nothing
        If TypeOf Me.objReferenceToOwner Is FrmSellFinancialStandard Then
            If TypeOf CType(Me.objReferenceToOwner, FrmSellFinancialStandard).cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
                objTaxType = DirectCast(CType(Me.objReferenceToOwner, FrmSellFinancialStandard).cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
            End If

            If objTaxType Is Nothing Then
                decTotalSaleExpense = CType(Me.objReferenceToOwner, FrmSellFinancialStandard).ctxCostOfSale.DecimalValue
            Else
                ' Only the part of the tax on cost that cannot be claimed as an input credit
                ' counts as expense. For example, with 3.00 tax and a 40% credit, 1.80 is added to
                ' the cost of sale.
                decTotalSaleExpense = CType(Me.objReferenceToOwner, FrmSellFinancialStandard).ctxCostOfSale.DecimalValue + CType(Me.objReferenceToOwner, FrmSellFinancialStandard).ctxTaxAmountOnCost.DecimalValue * ((100 - objTaxType.InputCreditPercent) / 100)
            End If

            ' Net proceeds per unit are (revenue - expense) / units. For example, (1,200.00 -
            ' 30.00) / 100 = 11.70.
            decCostOfSale = (decSalePricePerUnit - decTotalSaleExpense) / CDec(CType(Me.objReferenceToOwner, FrmSellFinancialStandard).dtxNumberOfUnitsSold.Text)
        ElseIf TypeOf Me.objReferenceToOwner Is FrmSellImportTransaction Then
            If TypeOf CType(Me.objReferenceToOwner, FrmSellImportTransaction).cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
                objTaxType = DirectCast(CType(Me.objReferenceToOwner, FrmSellImportTransaction).cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
            End If

            If objTaxType Is Nothing Then
                decTotalSaleExpense = CType(Me.objReferenceToOwner, FrmSellImportTransaction).ctxCostOfSale.DecimalValue
            Else
                decTotalSaleExpense = CType(Me.objReferenceToOwner, FrmSellImportTransaction).ctxCostOfSale.DecimalValue + CType(Me.objReferenceToOwner, FrmSellImportTransaction).ctxTaxAmountOnCost.DecimalValue * ((100 - objTaxType.InputCreditPercent) / 100)
            End If

            decCostOfSale = (decSalePricePerUnit - decTotalSaleExpense) / CDec(CType(Me.objReferenceToOwner, FrmSellImportTransaction).dtxNumberOfUnitsSold.Text)
        End If

        'NB SalePrice is before paying for the tax.

        Dim sbdMessageBoxText As New System.Text.StringBuilder
        sbdMessageBoxText.Append("Calculation details: " & vbCrLf & vbCrLf)

        sbdMessageBoxText.Append("Sale Income:" & vbCrLf)
        If TypeOf Me.objReferenceToOwner Is FrmSellFinancialStandard Then
            sbdMessageBoxText.Append(vbTab & "Sale Price per unit:" & vbTab & CType(Me.objReferenceToOwner, FrmSellFinancialStandard).cbxSalePrice.Text & vbCrLf)
            sbdMessageBoxText.Append(vbTab & "x Number of units to sell:" & CType(Me.objReferenceToOwner, FrmSellFinancialStandard).dtxNumberOfUnitsSold.Text & vbCrLf)
            sbdMessageBoxText.Append("Total Sale Revenue:" & vbTab & vbTab & Utilities.FormatAsLocalCurrency(CType(Me.objReferenceToOwner, FrmSellFinancialStandard).cbxSalePrice.DecimalValue * CDec(CType(Me.objReferenceToOwner, FrmSellFinancialStandard).dtxNumberOfUnitsSold.Text), CType(Me.objReferenceToOwner, FrmSellFinancialStandard).cbxSalePrice.DecimalPlaces) & vbCrLf)
            sbdMessageBoxText.Append(vbCrLf)
            sbdMessageBoxText.Append("Sale Expense:" & vbCrLf)
            sbdMessageBoxText.Append(vbTab & "Cost of Sale:" & vbTab & vbTab & CType(Me.objReferenceToOwner, FrmSellFinancialStandard).ctxCostOfSale.Text & vbCrLf)

            ' Index 0 of the tax combo means no tax on cost, so no tax expense line is shown.
            If CType(Me.objReferenceToOwner, FrmSellFinancialStandard).cmbTaxTypeOnCost.SelectedIndex <> 0 Then
                decTaxAmountOnCostForThisLine = CType(Me.objReferenceToOwner, FrmSellFinancialStandard).ctxTaxAmountOnCost.DecimalValue * ((100 - objTaxType.InputCreditPercent) / 100)
                sbdMessageBoxText.Append(vbTab & "Tax Expense (ex claimable):" & Utilities.FormatAsLocalCurrency(decTaxAmountOnCostForThisLine, 2) & vbCrLf)
            End If
        ElseIf TypeOf Me.objReferenceToOwner Is FrmSellImportTransaction Then
            sbdMessageBoxText.Append(vbTab & "Sale Price per unit:" & vbTab & CType(Me.objReferenceToOwner, FrmSellImportTransaction).cbxSalePrice.Text & vbCrLf)
            sbdMessageBoxText.Append(vbTab & "x Number of units to sell:" & CType(Me.objReferenceToOwner, FrmSellImportTransaction).dtxNumberOfUnitsSold.Text & vbCrLf)
            sbdMessageBoxText.Append("Total Sale Revenue:" & vbTab & vbTab & Utilities.FormatAsLocalCurrency(CType(Me.objReferenceToOwner, FrmSellImportTransaction).cbxSalePrice.DecimalValue * CDec(CType(Me.objReferenceToOwner, FrmSellImportTransaction).dtxNumberOfUnitsSold.Text), CType(Me.objReferenceToOwner, FrmSellImportTransaction).cbxSalePrice.DecimalPlaces) & vbCrLf)
            sbdMessageBoxText.Append(vbCrLf)
            sbdMessageBoxText.Append("Sale Expense:" & vbCrLf)
            sbdMessageBoxText.Append(vbTab & "Cost of Sale:" & vbTab & vbTab & CType(Me.objReferenceToOwner, FrmSellImportTransaction).ctxCostOfSale.Text & vbCrLf)

            If CType(Me.objReferenceToOwner, FrmSellImportTransaction).cmbTaxTypeOnCost.SelectedIndex <> 0 Then
                Dim decTaxAmount As Decimal
                decTaxAmount = CType(Me.objReferenceToOwner, FrmSellImportTransaction).ctxTaxAmountOnCost.DecimalValue * ((100 - objTaxType.InputCreditPercent) / 100)
                sbdMessageBoxText.Append(vbTab & "Tax Expense (ex claimable):" & Utilities.FormatAsLocalCurrency(decTaxAmount, 2) & vbCrLf)
            End If
        End If

        sbdMessageBoxText.Append("Total Sale Expense: " & vbTab & vbTab & Utilities.FormatAsLocalCurrency(decTotalSaleExpense, 2) & vbCrLf)

        sbdMessageBoxText.Append(vbCrLf)
        sbdMessageBoxText.Append("Net Sale Proceeds per unit:" & Utilities.FormatAsLocalCurrency(Me.SalePricePerUnit, 6) & vbCrLf)
        sbdMessageBoxText.Append("less    Cost Base per unit for " & Me.lblAssetDisplay.Text & ": " & Utilities.FormatAsLocalCurrency(Me.CostBase, 6) & vbCrLf)

        ' This per-unit profit and the total below use the same formula as Calculate, so the
        ' explanation matches the profit box. For example, (11.70 - 10.00) x 100 = 170.00.
        Dim decLocalProfitOnLine As Decimal = Me.SalePricePerUnit - Me.CostBase

        sbdMessageBoxText.Append(vbCrLf & vbCrLf & "Profit per unit: " & Utilities.FormatAsLocalCurrency(decLocalProfitOnLine, 6) & vbCrLf)
        sbdMessageBoxText.Append("x Number of Units being sold from " & Me.lblAssetDisplay.Text & ": " & CStr(NumberOfUnitsSold) & vbCrLf)
        sbdMessageBoxText.Append(vbCrLf)
        sbdMessageBoxText.Append("Profit total for " & Me.lblAssetDisplay.Text & ": " & Utilities.FormatAsLocalCurrency(decLocalProfitOnLine * NumberOfUnitsSold, 2) & vbCrLf)

        'The taxable split itself is calculated at save time by the sale record, not here.
        MessageBox.Show(sbdMessageBoxText.ToString, "Calculation", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' The label is narrow, so the tooltip shows the full asset text.
    ''' </summary>
    Private Sub lblAssetDisplay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAssetDisplay.TextChanged
        ToolTip1.SetToolTip(lblAssetDisplay, lblAssetDisplay.Text)
    End Sub

#End Region

End Class
