' Holds one capital gain rule and tests whether it applies to a given asset sale. The rule is made
' of purchase and sale date windows, cost-base and holding-period limits, an asset class filter
' and an entity type filter, plus the indexation, discount and fixed amount used to work out the
' gain. RuleApplicableTo runs the filters in a set order and returns False at the first one that
' fails. RuleApplicableToWithErrorString runs the same checks in the same order and returns a
' sentence for the first failure. CalculateTaxablePerUnit computes a per-unit taxable figure, and
' CalculationString writes a readable trace of a similar calculation. Asset class lookups, the
' entity type and date formatting all read GlobalValues.CurrentEntity, so results depend on which
' entity is current.
Imports System.Text

<Serializable()> Public Class CapitalGainRule
  Inherits ManageInvestObjectBase

  ''' <summary>
  ''' Passes "CGR" to ManageInvestObjectBase, the same value CapitalGainRuleCollection gives its own
  ''' base.
  ''' </summary>
  Public Sub New()
    MyBase.New("CGR")
  End Sub

#Region "Properties"
  ''' <summary>
  ''' The purchase and sale bounds are inclusive: a date equal to a bound passes, because only
  ''' strictly earlier or strictly later dates are rejected. Because an unset Date holds
  ''' Date.MinValue, the two end bounds must be set, or every later asset or sale date fails the
  ''' check.
  ''' </summary>
  Private _PurchaseOfAsset_StartDateTime As Date
  Private _PurchaseOfAsset_EndDateTime As Date
  Private _SaleOfAsset_StartDateTime As Date
  Private _SaleOfAsset_EndDateTime As Date
  ''' <summary>
  ''' Also returned by ToString, so it is the text shown wherever the rule is displayed as a string.
  ''' </summary>
  Private _NameOfMethod As String
  ''' <summary>
  ''' Zero means no indexation. Any other value multiplies the cost base before profit is worked
  ''' out.
  ''' </summary>
  Private _IndexationToApply As Decimal
  Private _DiscountPercentage As Decimal
  ''' <summary>
  ''' When nonzero, this acts as a floor on the result of CalculateTaxablePerUnit.
  ''' </summary>
  Private _FixedAmount As Decimal
  ''' <summary>
  ''' The minimum check runs whenever this is zero or more, so the default of zero is active and
  ''' rejects a negative cost base. Only a negative value turns the check off.
  ''' </summary>
  Private _CostBaseMinimum As Decimal
  ''' <summary>
  ''' The maximum check runs only when this is above zero, so the default of zero means no upper
  ''' limit.
  ''' </summary>
  Private _CostBaseMaximum As Decimal
  ''' <summary>
  ''' Same rule as the cost base limits: a maximum of zero or less is ignored, and a minimum is
  ''' enforced whenever it is zero or more.
  ''' </summary>
  Private _OwnershipLengthMinimum As Decimal
  Private _OwnershipLengthMaximum As Decimal
  Private _EntityTypeAllowed As String
  ''' <summary>
  ''' Holds either a CapitalGainRuleAppliesTo name (All, AllFinancial or AllPhysical) or some other
  ''' value. For any other value, AssetClassNumber names the single class the rule accepts. A blank
  ''' value skips the class check entirely.
  ''' </summary>
  Private _AssetClasses As String
  Private _AssetClassNumber As String
  Private _Install_And_Ready_For_Use_DateTime_Start As Date
  Private _Install_And_Ready_For_Use_DateTime_End As Date
  Public Property Install_And_Ready_For_Use_DateTime_Start() As Date
    Get
      Return _Install_And_Ready_For_Use_DateTime_Start
    End Get
    Set(ByVal Value As Date)
      _Install_And_Ready_For_Use_DateTime_Start = Value
    End Set
  End Property
  Public Property Install_And_Ready_For_Use_DateTime_End() As Date
    Get
      Return _Install_And_Ready_For_Use_DateTime_End
    End Get
    Set(ByVal Value As Date)
      _Install_And_Ready_For_Use_DateTime_End = Value
    End Set
  End Property
  Public Property AssetClasses() As String
    Get
      Return _AssetClasses
    End Get
    Set(ByVal Value As String)
      _AssetClasses = Value
    End Set
  End Property
  Public Property AssetClassNumber() As String
    Get
      Return _AssetClassNumber
    End Get
    Set(ByVal Value As String)
      _AssetClassNumber = Value
    End Set
  End Property
  Public Property EntityTypeAllowed() As String
    Get
      Return _EntityTypeAllowed
    End Get
    Set(ByVal Value As String)
      _EntityTypeAllowed = Value
    End Set
  End Property

  ' Ownership Length is in days
  Public Property OwnershipLengthMaximum() As Decimal
    Get
      Return _OwnershipLengthMaximum
    End Get
    Set(ByVal Value As Decimal)
      _OwnershipLengthMaximum = Value
    End Set
  End Property
  Public Property OwnershipLengthMinimum() As Decimal
    Get
      Return _OwnershipLengthMinimum
    End Get
    Set(ByVal Value As Decimal)
      _OwnershipLengthMinimum = Value
    End Set
  End Property


  Public Property CostBaseMaximum() As Decimal
    Get
      Return _CostBaseMaximum
    End Get
    Set(ByVal Value As Decimal)
      _CostBaseMaximum = Value
    End Set
  End Property
  Public Property CostBaseMinimum() As Decimal
    Get
      Return _CostBaseMinimum
    End Get
    Set(ByVal Value As Decimal)
      _CostBaseMinimum = Value
    End Set
  End Property


  Public Property FixedAmount() As Decimal
    Get
      Return _FixedAmount
    End Get
    Set(ByVal Value As Decimal)
      _FixedAmount = Value
    End Set
  End Property

  Public Property DiscountPercentage() As Decimal
    Get
      Return _DiscountPercentage
    End Get
    Set(ByVal Value As Decimal)
      _DiscountPercentage = Value
    End Set
  End Property

  Public Property IndexationToApply() As Decimal
    Get
      Return _IndexationToApply
    End Get
    Set(ByVal Value As Decimal)
      _IndexationToApply = Value
    End Set
  End Property

  Public Property NameOfMethod() As String
    Get
      Return _NameOfMethod
    End Get
    Set(ByVal Value As String)
      _NameOfMethod = Value
    End Set
  End Property

  Public Property SaleOfAsset_EndDateTime() As Date
    Get
      Return _SaleOfAsset_EndDateTime
    End Get
    Set(ByVal Value As Date)
      _SaleOfAsset_EndDateTime = Value
    End Set
  End Property

  Public Property SaleOfAsset_StartDateTime() As Date
    Get
      Return _SaleOfAsset_StartDateTime
    End Get
    Set(ByVal Value As Date)
      _SaleOfAsset_StartDateTime = Value
    End Set
  End Property

  Public Property PurchaseOfAsset_EndDateTime() As Date
    Get
      Return _PurchaseOfAsset_EndDateTime
    End Get
    Set(ByVal Value As Date)
      _PurchaseOfAsset_EndDateTime = Value
    End Set
  End Property

  Public Property PurchaseOfAsset_StartDateTime() As Date
    Get
      Return _PurchaseOfAsset_StartDateTime
    End Get
    Set(ByVal Value As Date)
      _PurchaseOfAsset_StartDateTime = Value
    End Set
  End Property

#End Region

#Region "Loss related properties"
  ' 280-55
  Private blnLossesAlwaysTaxable As Boolean
  ''' <summary>
  ''' When set, a loss per unit makes CalculateTaxablePerUnit return zero, and it makes
  ''' CalculationString stop writing right after the profit line.
  ''' </summary>
  Public Property LossesAlwaysTaxable() As Boolean
    Get
      Return blnLossesAlwaysTaxable
    End Get
    Set(ByVal Value As Boolean)
      blnLossesAlwaysTaxable = Value
    End Set
  End Property
#End Region

  ''' <summary>
  ''' Returns NameOfMethod unchanged, which is Nothing if it was never assigned.
  ''' </summary>
  Public Overrides Function ToString() As String
    Return NameOfMethod
  End Function

  ''' <summary>
  ''' The filters run in this order: asset class, cost base, entity type, holding period, purchase
  ''' window, sale window. The first failure returns False, and True comes back only when every
  ''' filter passes.
  ''' </summary>
  Public Function RuleApplicableTo(ByVal argAsset As Asset, _
                                    ByVal argSaleDate As Date, _
                                ByVal argSaleAmount As Decimal) As Boolean


    ' Holds whole days taken from TimeSpan.Days, so part days are truncated. For example, 364 days
    ' and 23 hours counts as 364.
    Dim decDaysHeldForTransaction As Decimal
    If TypeOf argAsset Is FinancialBase Then
      Dim objFinancial As FinancialBase = argAsset
    Else
      Dim objPhysical As PhysicalAsset = argAsset
    End If


    ' Check AssetClass
    If Not AssetClasses Is Nothing AndAlso AssetClasses.Trim.Length > 0 Then
      ' The class found here is used only by the AllFinancial and AllPhysical branches. Any other
      ' value in AssetClasses falls to Case Else, which compares class numbers directly.
      Dim objClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argAsset.AssetClassNumber)
      Select Case AssetClasses
        Case CapitalGainRuleAppliesTo.All.ToString
          ' asset class does not matter
        Case CapitalGainRuleAppliesTo.AllFinancial.ToString
          If Not objClass.IsFinancial Then Return False
        Case CapitalGainRuleAppliesTo.AllPhysical.ToString
          If Not objClass.IsPhysical Then Return False
        Case Else
          If Not AssetClassNumber.Equals(argAsset.AssetClassNumber) Then Return False
      End Select
    End If

    ' Cost Base
    If CostBaseMaximum > 0 AndAlso _
        ((TypeOf argAsset Is FinancialBase AndAlso CType(argAsset, FinancialBase).CostBasePerUnit * CType(argAsset, FinancialBase).NumberOfUnitsOwned(argSaleDate) > CostBaseMaximum) OrElse _
        (TypeOf argAsset Is PhysicalAsset AndAlso CType(argAsset, PhysicalAsset).CostBase > CostBaseMaximum)) Then
      Return False
    End If
    If CostBaseMinimum >= 0 AndAlso _
        ((TypeOf argAsset Is FinancialBase AndAlso CType(argAsset, FinancialBase).CostBasePerUnit * CType(argAsset, FinancialBase).NumberOfUnitsOwned(argSaleDate) < CostBaseMinimum) OrElse _
        (TypeOf argAsset Is PhysicalAsset AndAlso CType(argAsset, PhysicalAsset).CostBase < CostBaseMinimum)) Then
      Return False
    End If


    ' we always look at a bankAccount as a standalone entity and all of the apply to fields
    ' will be ALL.  A Bank Account breakup is handled by breaking it up when it becomes part of a movement.

    If Not Me.EntityTypeAllowed Is Nothing AndAlso Me.EntityTypeAllowed.Trim.Length > 0 Then
      ' Exact, case-sensitive match against the current entity's type, so the result depends on
      ' global state and not on the asset. A value of ALL, in any letter case, allows every type.
      If Not GlobalValues.CurrentEntity.EntityType.Equals(Me.EntityTypeAllowed) AndAlso Not Me.EntityTypeAllowed.ToUpper.Equals("ALL") Then Return False

    End If


    ' FinancialStandard measures from PurchaseDate and FinancialDerivative from
    ' DateTakenOrWritten. Every other asset is cast to PhysicalAsset and measured from
    ' AcquisitionDate, so any other asset type makes the cast throw.
    If TypeOf argAsset Is FinancialStandard Then
      decDaysHeldForTransaction = argSaleDate.Subtract(CType(argAsset, FinancialStandard).PurchaseDate).Days
    ElseIf TypeOf argAsset Is FinancialDerivative Then
      decDaysHeldForTransaction = argSaleDate.Subtract(CType(argAsset, FinancialDerivative).DateTakenOrWritten).Days
    Else
      decDaysHeldForTransaction = argSaleDate.Subtract(CType(argAsset, PhysicalAsset).AcquisitionDate).Days
    End If
    ' OwnershipLength
    If OwnershipLengthMaximum > 0 AndAlso (decDaysHeldForTransaction > OwnershipLengthMaximum) Then Return False
    ' A minimum of 366 rejects an asset held for 365 days. A maximum of zero leaves no upper limit
    ' on the holding period.
    If OwnershipLengthMinimum >= 0 AndAlso (decDaysHeldForTransaction < OwnershipLengthMinimum) Then Return False


    ' the next two are important - cause they don't have any underlying transaction, they will be ok
    ' an __entityType sale MUST have a valid __entityType underlying purchase transaction.
    ' purchase date
    If TypeOf argAsset Is FinancialStandard Then
      ' Asset dates are compared with the bound's date part only. An asset dated later than
      ' midnight on the end day is therefore already past PurchaseOfAsset_EndDateTime.Date.
      If CType(argAsset, FinancialStandard).PurchaseDate < PurchaseOfAsset_StartDateTime.Date Then Return False
    ElseIf TypeOf argAsset Is FinancialDerivative Then
      If CType(argAsset, FinancialDerivative).DateTakenOrWritten < PurchaseOfAsset_StartDateTime.Date Then Return False
    Else
      If CType(argAsset, PhysicalAsset).AcquisitionDate < PurchaseOfAsset_StartDateTime.Date Then Return False
    End If


    If TypeOf argAsset Is FinancialStandard Then
      If CType(argAsset, FinancialStandard).PurchaseDate > PurchaseOfAsset_EndDateTime.Date Then Return False
    ElseIf TypeOf argAsset Is FinancialDerivative Then
      If CType(argAsset, FinancialDerivative).DateTakenOrWritten > PurchaseOfAsset_EndDateTime.Date Then Return False
    Else
      If CType(argAsset, PhysicalAsset).AcquisitionDate > PurchaseOfAsset_EndDateTime.Date Then Return False
    End If


    ' Unlike the purchase window, the sale window compares full DateTime values, so any time of
    ' day stored in either bound takes part in the comparison.
    If argSaleDate < SaleOfAsset_StartDateTime Then Return False
    If argSaleDate > SaleOfAsset_EndDateTime Then Return False


    Return True
  End Function

  ' Same as the function above but returns a string for 
  Public Function RuleApplicableToWithErrorString(ByVal argAsset As Asset, _
                                  ByVal argSaleDate As Date, _
                              ByVal argSaleAmount As Decimal) As String


    Dim decDaysHeldForTransaction As Decimal

    If TypeOf argAsset Is FinancialBase Then
      Dim objFinancial As FinancialBase = argAsset
    Else
      Dim objPhysical As PhysicalAsset = argAsset
    End If
    ' Check AssetClass

    If Not AssetClasses Is Nothing AndAlso AssetClasses.Trim.Length > 0 Then
      ' Looked up once for the financial and physical cases. The Case Else branch does its own
      ' lookups so it can name both classes.
      Dim objClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argAsset.AssetClassNumber)
      Select Case AssetClasses
        Case CapitalGainRuleAppliesTo.All.ToString
          ' asset class does not matter
        Case CapitalGainRuleAppliesTo.AllFinancial.ToString
          If Not objClass.IsFinancial Then Return "this rule applies only to financial assets, " & _
                                                  "and this asset is not a financial asset"
        Case CapitalGainRuleAppliesTo.AllPhysical.ToString
          If Not objClass.IsPhysical Then Return "this rule applies only to physical assets, " & _
                                                 "and this asset is not a physical asset"
        Case Else
          If Not AssetClassNumber.Equals(argAsset.AssetClassNumber) Then
            Dim objRuleClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)
            Dim objActualClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argAsset.AssetClassNumber)
            ' If either class number is missing from the current entity's collection, a generic
            ' message replaces the named one.
            If Not objRuleClass Is Nothing AndAlso Not objActualClass Is Nothing Then
              Return "this rule applies only to assets that are in " & objRuleClass.ToString & _
                    " and the asset is in " & objActualClass.ToString
            Else
              Return "this rule is set to apply to an asset class other than that of the asset"
            End If
          End If
      End Select
    End If

    ' Cost Base
    If CostBaseMaximum > 0 Then
      ' Here the total cost base, cost per unit times units held on the sale date, is the figure
      ' tested and reported. It is shown to four decimals, and the limit to two.
      If (TypeOf argAsset Is FinancialBase AndAlso CType(argAsset, FinancialBase).CostBasePerUnit * CType(argAsset, FinancialBase).NumberOfUnitsOwned(argSaleDate) > CostBaseMaximum) OrElse _
      (TypeOf argAsset Is PhysicalAsset AndAlso CType(argAsset, PhysicalAsset).CostBase > CostBaseMaximum) Then
        ' The combined condition above has already passed. This repeat only decides whether to
        ' report the financial total or the physical cost base.
        If TypeOf argAsset Is FinancialBase AndAlso CType(argAsset, FinancialBase).CostBasePerUnit * CType(argAsset, FinancialBase).NumberOfUnitsOwned(argSaleDate) > CostBaseMaximum Then
          Return "the cost base of this asset (" & FormatAsLocalCurrency(CType(argAsset, FinancialBase).CostBasePerUnit * CType(argAsset, FinancialBase).NumberOfUnitsOwned(argSaleDate), 4) & _
                 ") is higher than the maximum defined (" & FormatAsLocalCurrency(CostBaseMaximum, 2) & ")"
        Else
          Return "the cost base of this asset (" & FormatAsLocalCurrency(CType(argAsset, PhysicalAsset).CostBase, 2) & _
                ") is higher than the maximum defined (" & FormatAsLocalCurrency(CostBaseMaximum, 2) & ")"
        End If
      End If
    End If
    If CostBaseMinimum >= 0 Then
      If (TypeOf argAsset Is FinancialBase AndAlso CType(argAsset, FinancialBase).CostBasePerUnit * CType(argAsset, FinancialBase).NumberOfUnitsOwned(argSaleDate) < CostBaseMinimum) OrElse _
      (TypeOf argAsset Is PhysicalAsset AndAlso CType(argAsset, PhysicalAsset).CostBase < CostBaseMinimum) Then
        If TypeOf argAsset Is FinancialBase AndAlso CType(argAsset, FinancialBase).CostBasePerUnit * CType(argAsset, FinancialBase).NumberOfUnitsOwned(argSaleDate) < CostBaseMinimum Then
          Return "the cost base of this asset (" & FormatAsLocalCurrency(CType(argAsset, FinancialBase).CostBasePerUnit * CType(argAsset, FinancialBase).NumberOfUnitsOwned(argSaleDate), 4) & _
                 ") is lower than the minimum defined (" & FormatAsLocalCurrency(CostBaseMinimum, 2) & ")"
        Else
          Return "the cost base of this asset " & FormatAsLocalCurrency(CType(argAsset, PhysicalAsset).CostBase, 2) & _
                 " is lower than the minimum defined (" & FormatAsLocalCurrency(CostBaseMinimum, 2) & ")"
        End If
      End If
    End If

    ' we always look at a bankAccount as a standalone entity and all of the apply to fields
    ' will be ALL.  A Bank Account breakup is handled by breaking it up when it becomes part of a movement.

    If Not Me.EntityTypeAllowed Is Nothing AndAlso Me.EntityTypeAllowed.Trim.Length > 0 Then
      ' Nested form of the single-line entity check in RuleApplicableTo. A mismatch is allowed
      ' only when the rule's value is ALL in some letter case.
      If Not GlobalValues.CurrentEntity.EntityType.Equals(Me.EntityTypeAllowed) Then
        If Not Me.EntityTypeAllowed.ToUpper.Equals("ALL") Then
          Return "this rule is only allowed for entities with type set to " & Me.EntityTypeAllowed & ", and the current entity is a(n) " & GlobalValues.CurrentEntity.EntityType
        End If
      End If
    End If

    If TypeOf argAsset Is FinancialStandard Then
      decDaysHeldForTransaction = argSaleDate.Subtract(CType(argAsset, FinancialStandard).PurchaseDate).Days
    ElseIf TypeOf argAsset Is FinancialDerivative Then
      decDaysHeldForTransaction = argSaleDate.Subtract(CType(argAsset, FinancialDerivative).DateTakenOrWritten).Days
    Else
      decDaysHeldForTransaction = argSaleDate.Subtract(CType(argAsset, PhysicalAsset).AcquisitionDate).Days
    End If
    ' OwnershipLength
    If OwnershipLengthMaximum > 0 AndAlso (decDaysHeldForTransaction > OwnershipLengthMaximum) Then
      Return "the length of ownership for this asset (" & decDaysHeldForTransaction & " days) is higher than the maximum allowed for this rule (" & OwnershipLengthMaximum & " days)"
    End If
    If OwnershipLengthMinimum >= 0 AndAlso (decDaysHeldForTransaction < OwnershipLengthMinimum) Then
      Return "the length of ownership for this asset (" & decDaysHeldForTransaction & " days) is lower than the minimum required for this rule (" & OwnershipLengthMinimum & " days)"
    End If


    ' the next two are important - cause they don't have any underlying transaction, they will be ok
    ' an __entityType sale MUST have a valid __entityType underlying purchase transaction.
    ' purchase date
    If TypeOf argAsset Is FinancialStandard Then
      If CType(argAsset, FinancialStandard).PurchaseDate < PurchaseOfAsset_StartDateTime.Date Then
        ' Dates are written with the short date pattern "d" of the current entity's culture.
        Return "the purchase date of this asset (" & CType(argAsset, FinancialStandard).PurchaseDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") is before " & _
               "the earliest allowed for this rule (" & PurchaseOfAsset_StartDateTime.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
      End If
    ElseIf TypeOf argAsset Is FinancialDerivative Then
      If CType(argAsset, FinancialDerivative).DateTakenOrWritten < PurchaseOfAsset_StartDateTime.Date Then
        Return "the purchase date of this asset (" & CType(argAsset, FinancialDerivative).DateTakenOrWritten.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") is before " & _
               "the earliest allowed for this rule (" & PurchaseOfAsset_StartDateTime.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
      End If
    Else
      If CType(argAsset, PhysicalAsset).AcquisitionDate < PurchaseOfAsset_StartDateTime.Date Then
        Return "the acquisition date of this asset (" & CType(argAsset, PhysicalAsset).AcquisitionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") is before " & _
               "the earliest allowed for this rule (" & PurchaseOfAsset_StartDateTime.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
      End If
    End If


    If TypeOf argAsset Is FinancialStandard Then
      If CType(argAsset, FinancialStandard).PurchaseDate > PurchaseOfAsset_EndDateTime.Date Then
        Return "the purchase date of this asset (" & CType(argAsset, FinancialStandard).PurchaseDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") is after " & _
               "the latest allowed for this rule (" & PurchaseOfAsset_EndDateTime.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
      End If
    ElseIf TypeOf argAsset Is FinancialDerivative Then
      If CType(argAsset, FinancialDerivative).DateTakenOrWritten > PurchaseOfAsset_EndDateTime.Date Then
        Return "the purchase date of this asset (" & CType(argAsset, FinancialDerivative).DateTakenOrWritten.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") is after " & _
               "the latest allowed for this rule (" & PurchaseOfAsset_EndDateTime.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
      End If
    Else
      If CType(argAsset, PhysicalAsset).AcquisitionDate > PurchaseOfAsset_EndDateTime.Date Then
        Return "the acquisition date of this asset (" & CType(argAsset, PhysicalAsset).AcquisitionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") is after " & _
               "the latest allowed for this rule (" & PurchaseOfAsset_EndDateTime.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
      End If
    End If


    If argSaleDate < SaleOfAsset_StartDateTime Then
      Return "the date of sale (" & argSaleDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") is before the earliest allowed for this rule (" & SaleOfAsset_StartDateTime.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
    End If
    If argSaleDate > SaleOfAsset_EndDateTime Then
      Return "the date of sale (" & argSaleDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") is after the earliest allowed for this rule (" & SaleOfAsset_EndDateTime.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
    End If


    ' An empty return means the rule applies. Any other text is the reason it does not.
    Return ""
  End Function

  ''' <summary>
  ''' The result is sale price minus the indexed cost, less the discount share, raised to
  ''' FixedAmount if that is nonzero and larger. For example, cost 10 with indexation 1.2 gives 12,
  ''' a sale at 20 gives a profit of 8, a discount of 50 gives 4, and a fixed amount of 5 returns 5.
  ''' </summary>
  Public Function CalculateTaxablePerUnit(ByVal argAssetId As String, ByVal argCostBase As Decimal, ByVal argSalePrice As Decimal) As Decimal
    Dim decCostBase As Decimal = argCostBase
    Dim decProfit As Decimal
    Dim decTaxable As Decimal

    If IndexationToApply <> 0 Then decCostBase *= IndexationToApply

    decProfit = argSalePrice - decCostBase

    ' Returns before the discount and the fixed amount are applied. When the flag is clear, a loss
    ' is discounted and can still be raised to FixedAmount.
    If decProfit < 0 AndAlso LossesAlwaysTaxable Then Return 0
    ' DiscountPercentage is divided by 100 here, so 25 keeps 0.75 of the profit.
    decTaxable = decProfit * (1 - (DiscountPercentage / 100))
    If FixedAmount <> 0 Then
      If decTaxable > FixedAmount Then
        Return decTaxable
      Else
        Return FixedAmount
      End If
    Else
      Return decTaxable
    End If
  End Function

  ''' <summary>
  ''' Builds the text trace. Per-unit figures are shown to six decimals and line totals to two.
  ''' </summary>
  Public Function CalculationString(ByVal argAssetId As String, ByVal argCostBase As Decimal, _
                                    ByVal argSalePrice As Decimal, _
                                    ByVal argTaxable As Boolean, _
                                    ByVal argNumberOfUnits As Decimal) As String
    Dim decIndexedCostBase As Decimal
    Dim decProfit As Decimal
    Dim objStringBuilder As New StringBuilder

    objStringBuilder.Append("Calculation Details: " & vbCrLf & vbCrLf)
    objStringBuilder.Append("Cost Base Per Unit: " & FormatAsLocalCurrency(argCostBase, 6) & vbCrLf)

    ' The indexed cost is cost times IndexationToApply, so 10 with 1.2 gives 12. With
    ' zero indexation the cost base is unchanged and no indexation lines are written.
    decIndexedCostBase = argCostBase
    If Me.IndexationToApply <> 0 Then
      decIndexedCostBase = argCostBase * Me.IndexationToApply
      objStringBuilder.Append("Indexation Applied: " & Me.IndexationToApply & vbCrLf)
      objStringBuilder.Append("Indexed Cost Base Per Unit: " & FormatAsLocalCurrency(decIndexedCostBase, 6) & vbCrLf & vbCrLf)
    End If
    objStringBuilder.Append("Sale Price Per Unit: " & FormatAsLocalCurrency(argSalePrice, 6) & vbCrLf & vbCrLf)

    decProfit = argSalePrice - decIndexedCostBase

    objStringBuilder.Append("Profit per Unit: " & FormatAsLocalCurrency(decProfit, 6) & vbCrLf & vbCrLf)

    ' Ends the trace after the profit line, so no discount, per-unit or total lines are written
    ' for such a loss.
    If decProfit < 0 AndAlso LossesAlwaysTaxable Then Return objStringBuilder.Append("This is a loss, and under this rule losses are all counted as taxable").ToString
    ' Here DiscountPercentage is used as a fraction: 0.25 prints as 25%, and the lines below
    ' multiply the profit by it directly.
    objStringBuilder.Append("Percentage Not Taxable: " & Me.DiscountPercentage * 100 & "%" & vbCrLf & vbCrLf)
    ' argTaxable picks which share of the profit is reported. With a profit of 8, a discount of
    ' 0.25 and 100 units, the taxable share is 6 per unit and 600 in total, and the non-taxable
    ' share is 2 per unit and 200 in total.
    If argTaxable Then
      objStringBuilder.Append("Taxable amount per unit: " & FormatAsLocalCurrency(decProfit * (1 - Me.DiscountPercentage), 6) & vbCrLf)
      objStringBuilder.Append("x Number of Units: " & argNumberOfUnits & vbCrLf & vbCrLf)
      objStringBuilder.Append("Taxable Total on this line: " & FormatAsLocalCurrency(decProfit * (1 - Me.DiscountPercentage) * argNumberOfUnits, 2) & vbCrLf & vbCrLf)
    Else
      objStringBuilder.Append("Non Taxable amount per unit: " & FormatAsLocalCurrency(decProfit * Me.DiscountPercentage, 6) & vbCrLf)
      objStringBuilder.Append("x Number of Units: " & argNumberOfUnits & vbCrLf & vbCrLf)
      objStringBuilder.Append("Non Taxable Total on this line: " & FormatAsLocalCurrency(decProfit * Me.DiscountPercentage * argNumberOfUnits, 2) & vbCrLf & vbCrLf)
    End If

    Return objStringBuilder.ToString


  End Function

#Region " Class Specific Transaction Code "

  Private ObjTransactionLock As New Object
  ' this one locks all

#End Region

End Class
