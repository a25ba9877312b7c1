''' <summary>
''' A physical investment asset. Its value comes from dated revaluations and its cost base from
''' partial payments. Its improvements are other PhysicalAsset records whose ImprovementParentID
''' holds this asset's ID.
''' </summary>
<Serializable()> _
Public Class PhysicalAsset
	Inherits Asset

#Region "Class level variable declarations.  Not exposed to outside world."

	Private decOwnershipPercentage As Decimal
	Private colTenantInCommonCollection As ArrayList
	Private colTenantCollection As ArrayList	'assettenants
	Private objAddress As New Address
	Private dteAcquisitionDate As Date
	Private decValue As Decimal
	Private decTaxPaidOnPurchase As Decimal
	Private strTaxOnPurchaseID As String
	Private decCostOfPurchase As Decimal
	Private strTaxOnCostID As String
	Private decTaxOnCost As Decimal
	Private strDescription As String
	Private strManagedByID As String
	Private dteDateBuilt As Date
	Private blnGeneratesRevenue As Boolean
	Private strInsurerID As String
	Private decInsuredValue As Decimal
	Private strPolicyNumber As String
	Private strPolicyDescription As String
	Private dtePolicyStartDate As Date
	Private dtePolicyRenewalDate As Date
	Private blnDepreciationRequired As Boolean

	Private strDepreciationExpenseAccountNumber As String
	Private strAccumulatedDepreciationAccountNumber As String
	''' <summary>
	''' The schedule is created with a reference back to this asset when the object is built.
	''' </summary>
	Private objDepreciationSchedule As New DepreciationSchedule(Me)
	''' <summary>
	''' Empty means no parent, so a new asset counts as a master until an improvement parent is
	''' assigned.
	''' </summary>
	Private strImprovementParentID As String = ""
	Private colRegularReceipts As ArrayList

#End Region 'End class level variable declarations.

#Region "Thread safe code to ensure integrity of transactions"
	Private dteSaleDate As Date
	Private ObjTransactionLock As New Object()

#End Region 'End thread safety code

	''' <summary>
	'''  Total (i.e. Cumulative) costs allocated to this asset.  This includes
	'''  the original purchase price as well as all subsequent capital expenditure
	'''  on improvements.  
	''' </summary>
	Public ReadOnly Property CostBase() As Decimal
		Get
			'cumulative costs of all payments marked as relevant to this asset
			Dim decResult As Decimal = 0.0
			' Payments of every date count, and an empty payment table gives 0. CostBase(ArgDate)
			' gives the same total limited by date.
			For Each objPayment As PartialPayment In PartialPayments.FullTable.Values
				decResult = decResult + objPayment.CapitalisedCostBase
			Next

			Return decResult
		End Get

	End Property

	''' <summary>
	''' Returns the total of the asset's cost base that was incurred as at the specified date.
	''' Hence payments made after this date will be ignored. 
	''' </summary>
	''' <value></value>
	''' <remarks></remarks>
	Public ReadOnly Property CostBase(ByVal ArgDate As Date) As Decimal
		Get
			Dim decResult As Decimal = 0.0
			For Each ObjPayment As PartialPayment In PartialPayments.FullTable.Values
				' A payment dated exactly on ArgDate is included.
				If ObjPayment.PayDate <= ArgDate Then
					decResult = decResult + ObjPayment.CapitalisedCostBase
				End If
			Next
			Return decResult
		End Get
	End Property

	''' <summary>
	''' Default property: the cost base incurred as at the date, as CostBase(ArgDate).
	''' </summary>
	Default Public ReadOnly Property Item(ByVal ArgDate As Date) As Decimal
		Get
			Return CostBase(ArgDate)
		End Get
	End Property

	''' <summary>
	''' Closing value for tax purposes
	''' </summary>
	''' <value></value>
	''' <remarks></remarks>
	Public ReadOnly Property WrittenDownValue() As Decimal
		Get
			Dim decResult As Decimal = 0.0

			' With no schedule, or a schedule with no items, nothing has been depreciated, so the
			' written-down value is the full cost base.
			If Me.DepreciationSchedule Is Nothing OrElse Me.DepreciationSchedule.Items.Count = 0 Then
				Return CostBase
			Else
				For Each item As DepreciationItem In DepreciationSchedule.Items
					' Otherwise the result is the sum of each item's opening adjustable value, and
					' the cost base is not consulted.
					decResult += item.OpeningAdjustableValue
				Next

				Return decResult
			End If
		End Get
	End Property

	Public ReadOnly Property WrittenDownValueWithImprovements() As Decimal
		Get
			Dim decResult As Decimal
			'start off with the value of this asset
			decResult = WrittenDownValue
			' AllImprovements reaches every level and holds each improvement once, so no
			' improvement is added twice.
			For Each objAsset As PhysicalAsset In AllImprovements
				decResult = decResult + objAsset.WrittenDownValue
			Next
			Return decResult
		End Get
	End Property

	Public Property SaleDate() As Date
		Get
			Return dteSaleDate
		End Get
		Set(ByVal Value As Date)
			dteSaleDate = Value
		End Set
	End Property

	''' <summary>
	''' Total depreciation claimed on this asset to date
	''' </summary>
	''' <value></value>
	''' <remarks></remarks>
	Public ReadOnly Property AccumulatedDepreciation() As Decimal
		Get
			Dim decResult As Decimal = 0.0

			If Me.DepreciationSchedule Is Nothing Then
				Return 0.0
			Else
				For Each item As DepreciationItem In DepreciationSchedule.Items
					' Depreciation per item is its cost less its opening adjustable value. An item
					' costing 10000 with an opening adjustable value of 8000 contributes 2000. An
					' empty schedule gives 0.
					decResult += (item.Cost - item.OpeningAdjustableValue)
				Next

				Return decResult
			End If
		End Get
	End Property

	Public ReadOnly Property DaysHeldThisFinancialYear() As Long
		Get
			' Counts days up to today from the period start, or from the acquisition date if that
			' is later. An asset acquired 10 days after the period start, with today 40 days after
			' it, gives 30.
			If AcquisitionDate < GlobalValues.CurrentEntity.StartOfPeriod Then	'if held the whole year
				Return DateDiff(DateInterval.Day, GlobalValues.CurrentEntity.StartOfPeriod, Today)
			ElseIf AcquisitionDate >= GlobalValues.CurrentEntity.StartOfPeriod Then
				'held less than a year
				Return DateDiff(DateInterval.Day, AcquisitionDate, Today)
			Else

			End If

		End Get

	End Property

	''' <summary>
	''' Certain receipts are termed "rentals" in computer accounting software,
	'''  in that they are not income but instead are set off against the value of the asset.
	'''  This Arraylist holds all such receipts for this Asset
	''' </summary>
	''' <value></value>
	''' <remarks></remarks>
	Public Property RegularReceipts() As ArrayList
		Get
			Return colRegularReceipts
		End Get
		Set(ByVal Value As ArrayList)
			colRegularReceipts = Value
		End Set
	End Property

	Public ReadOnly Property DirectImprovements() As ArrayList
		Get
			Dim colResult As New ArrayList
			For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
				' One level only, so improvements of improvements are not included;
				' AllImprovements covers every level. Assets with no parent ID are skipped before
				' Equals is called.
				If TypeOf (objAsset) Is PhysicalAsset AndAlso Not CType(objAsset, PhysicalAsset).ImprovementParentID Is Nothing AndAlso CType(objAsset, PhysicalAsset).ImprovementParentID.Equals(Me.ID) Then
					colResult.Add(objAsset)
				End If
			Next
			Return colResult
		End Get
	End Property

	Public ReadOnly Property AllImprovements() As ArrayList
		Get
			Dim colResult As New ArrayList
			'prone to infinite loops, but lets see if anyone accidentally manages to create one
			Dim colPointers As New ArrayList()
			' Each pass over the entity's assets adds any asset whose parent ID is this asset or
			' an improvement already found. This collects improvements of improvements at any
			' depth. An asset enters the result at most once, so every pass that sets the flag
			' adds at least one new asset. The loop therefore stops after no more passes than
			' there are assets plus one.
			colPointers.Add(ID)
			Dim blnLookFurther As Boolean = True
			While blnLookFurther
				blnLookFurther = False	'until proven otherwise
				For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
					If TypeOf (objAsset) Is PhysicalAsset AndAlso colPointers.Contains(CType(objAsset, PhysicalAsset).ImprovementParentID) AndAlso Not colResult.Contains(CType(objAsset, PhysicalAsset)) Then
						If Not colResult.Contains(objAsset) Then
							colResult.Add(objAsset)
						End If
						colPointers.Add(objAsset.ID)
						blnLookFurther = True
					End If
				Next
			End While
			Return colResult
		End Get
	End Property

	Public Property ImprovementParentID() As String
		Get
			Return strImprovementParentID
		End Get
		Set(ByVal Value As String)
			strImprovementParentID = Value
		End Set
	End Property

	''' <summary>
	''' Returns the first physical asset, in collection order, whose ImprovementParentID equals
	''' StrArg, or Nothing when none matches.
	''' </summary>
	Private ReadOnly Property Parent(ByVal StrArg As String) As PhysicalAsset
		Get
			For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
				If TypeOf (objAsset) Is PhysicalAsset Then
					If CType(objAsset, PhysicalAsset).ImprovementParentID.Equals(StrArg) Then
						Return CType(objAsset, PhysicalAsset)
					End If
				End If
			Next

			Return Nothing

		End Get
	End Property

	''' <summary>
	''' True if there are no improvement records against an asset
	''' </summary>
	''' <value></value>
	''' <remarks></remarks>
	Public ReadOnly Property IsMaster() As Boolean
		Get
			' True when this asset has no parent, meaning it is not an improvement of another
			' asset. Nothing, empty and whitespace-only IDs all count as no parent.
			Return ImprovementParentID Is Nothing OrElse ImprovementParentID.Trim.Length = 0 OrElse ImprovementParentID.Equals(String.Empty)
		End Get
	End Property

	''' <summary>
	'''  Total et amount paid to acquire the asset.  Different to "CostBase" 
	'''  ("CostBase" includes improvements and other expenses later classified as belonging to this asset,
	'''   whereas PurchasePrice is the sum of only those amounts paid at the point of purchase.)
	''' </summary>
	''' <value></value>
	''' <remarks></remarks>
	Public ReadOnly Property PurchasePrice() As Decimal
		Get
			Return PartialPayments.GetTotalPayments
		End Get
	End Property

	''' <summary>
	''' Same as "Purchase Price" + any payments made for improvements
	'''  </summary>
	''' <value></value>
	''' <remarks></remarks>
	Public ReadOnly Property PurchasePriceWithImprovements() As Decimal
		Get
			Dim decResult As Decimal
			decResult = PurchasePrice
			For Each objAsset As PhysicalAsset In AllImprovements
				decResult = decResult + objAsset.PurchasePrice
			Next
			Return decResult
		End Get
	End Property

#Region "Public Properties"

	Public Property OwnershipPercentage() As Decimal
		Get
			Return decOwnershipPercentage
		End Get
		Set(ByVal Value As Decimal)
			decOwnershipPercentage = Value
		End Set
	End Property

	Public Property TenantInCommonCollection() As ArrayList
		Get
			Return colTenantInCommonCollection
		End Get
		Set(ByVal Value As ArrayList)
			colTenantInCommonCollection = Value
		End Set
	End Property

	Public Property TenantCollection() As ArrayList
		Get
			Return colTenantCollection
		End Get
		Set(ByVal Value As ArrayList)
			colTenantCollection = Value
		End Set
	End Property

	Public Property Address() As Address
		Get
			Return objAddress
		End Get
		Set(ByVal Value As Address)
			objAddress = Value
		End Set
	End Property

	Public Property AcquisitionDate() As Date
		Get
			Return dteAcquisitionDate
		End Get
		Set(ByVal Value As Date)
			dteAcquisitionDate = Value
		End Set
	End Property

	''' <summary>
	''' Current value: the latest revaluation as at today, otherwise the purchase price
	''' </summary>
	Public Property Value() As Decimal
		Get
			' Uses the revaluation in effect today, falling back to the purchase price when there
			' is none.
			Dim objRevaluation As Revaluation = Me.RevaluationCollection.GetRevaluation(Today)
			If Not objRevaluation Is Nothing Then
				Return objRevaluation.NewValue
			Else
				Return PurchasePrice
			End If
		End Get
		Set(ByVal Value As Decimal)
			decValue = Value
		End Set
	End Property

	Public ReadOnly Property ValueWithImprovements() As Decimal
		Get
			Dim decResult As Decimal
			decResult = Value
			For Each objAsset As PhysicalAsset In AllImprovements
				decResult = decResult + objAsset.Value
			Next
			Return decResult
		End Get
	End Property

	''' <summary>
	''' Improvements acquired after ObjDate add 0 through ValueAsAt.
	''' </summary>
	Public ReadOnly Property ValueAsAtWithImprovements(ByVal ObjDate As Date) As Decimal
		Get
			Dim decResult As Decimal
			decResult = ValueAsAt(ObjDate)
			For Each objAsset As PhysicalAsset In AllImprovements
				decResult = decResult + objAsset.ValueAsAt(ObjDate)
			Next
			Return decResult
		End Get
	End Property

	''' <summary>
	''' Value as at the specified date; zero before the asset was acquired
	''' </summary>
	Public ReadOnly Property ValueAsAt(ByVal ObjDate As Date) As Decimal
		Get
			Dim objRevaluation As Revaluation
			' Before acquisition the asset is worth 0. On the acquisition date itself it already
			' takes its revaluation or purchase price.
			If ObjDate < AcquisitionDate Then
				Return 0
			Else
				objRevaluation = Me.RevaluationCollection.GetRevaluation(ObjDate)
				If Not objRevaluation Is Nothing Then
					Return objRevaluation.NewValue
				Else
					Return PurchasePrice
				End If
			End If
		End Get
	End Property

	Public Property TaxAmountPaidOnPurchase() As Decimal
		Get
			Return decTaxPaidOnPurchase
		End Get
		Set(ByVal Value As Decimal)
			decTaxPaidOnPurchase = Value
		End Set
	End Property

	Public Property TaxOnPurchaseID() As String
		Get
			Return strTaxOnPurchaseID
		End Get
		Set(ByVal Value As String)
			strTaxOnPurchaseID = Value
		End Set
	End Property

	Public Property CostOfPurchase() As Decimal
		Get
			Return decCostOfPurchase
		End Get
		Set(ByVal Value As Decimal)
			decCostOfPurchase = Value
		End Set
	End Property

	Public Property TaxOnCostID() As String
		Get
			Return strTaxOnCostID
		End Get
		Set(ByVal Value As String)
			strTaxOnCostID = Value
		End Set
	End Property

	Public Property TaxAmountOnCost() As Decimal
		Get
			Return decTaxOnCost
		End Get
		Set(ByVal Value As Decimal)
			decTaxOnCost = Value
		End Set
	End Property

	Public Property Description() As String
		Get
			Return strDescription
		End Get
		Set(ByVal Value As String)
			strDescription = Value
		End Set
	End Property

	Public Property ManagedByID() As String
		Get
			Return strManagedByID
		End Get
		Set(ByVal Value As String)
			strManagedByID = Value
		End Set
	End Property

	Public Property DateBuilt() As Date
		Get
			Return dteDateBuilt
		End Get
		Set(ByVal Value As Date)
			dteDateBuilt = Value
		End Set
	End Property

	Public Property GeneratesRevenue() As Boolean
		Get
			Return blnGeneratesRevenue
		End Get
		Set(ByVal Value As Boolean)
			blnGeneratesRevenue = Value
		End Set
	End Property

	Public Property InsurerID() As String
		Get
			Return strInsurerID
		End Get
		Set(ByVal Value As String)
			strInsurerID = Value
		End Set
	End Property

	Public Property InsuredValue() As Decimal
		Get
			Return decInsuredValue
		End Get
		Set(ByVal Value As Decimal)
			decInsuredValue = Value
		End Set
	End Property

	Public Property PolicyNumber() As String
		Get
			Return strPolicyNumber
		End Get
		Set(ByVal Value As String)
			strPolicyNumber = Value
		End Set
	End Property

	Public Property PolicyDescription() As String
		Get
			Return strPolicyDescription
		End Get
		Set(ByVal Value As String)
			strPolicyDescription = Value
		End Set
	End Property

	Public Property PolicyStartDate() As Date
		Get
			Return dtePolicyStartDate
		End Get
		Set(ByVal Value As Date)
			dtePolicyStartDate = Value
		End Set
	End Property

	Public Property PolicyRenewalDate() As Date
		Get
			Return dtePolicyRenewalDate
		End Get
		Set(ByVal Value As Date)
			dtePolicyRenewalDate = Value
		End Set
	End Property

	Public Property DepreciationRequired() As Boolean
		Get
			Return blnDepreciationRequired
		End Get
		Set(ByVal Value As Boolean)
			blnDepreciationRequired = Value
		End Set
	End Property

	Public Property DepreciationExpenseAccountNumber() As String
		Get
			Return strDepreciationExpenseAccountNumber
		End Get
		Set(ByVal Value As String)
			strDepreciationExpenseAccountNumber = Value
		End Set
	End Property

	Public Property AccumulatedDepreciationAccountNumber() As String
		Get
			Return strAccumulatedDepreciationAccountNumber
		End Get
		Set(ByVal Value As String)
			strAccumulatedDepreciationAccountNumber = Value
		End Set
	End Property

	Public Property DepreciationSchedule() As DepreciationSchedule
		Get
			Return objDepreciationSchedule
		End Get
		Set(ByVal Value As DepreciationSchedule)
			objDepreciationSchedule = Value
		End Set
	End Property

#End Region 'end public properties

#Region "Constructor Overloads"

	'For datagrids etc
	Public Sub New()
		' RegularReceipts stays Nothing with this and the next constructor; only the full
		' constructor creates it.
		MyBase.New("001", True)
		TenantCollection = New ArrayList()
		TenantInCommonCollection = New ArrayList()
	End Sub

	'For datagrids etc
	Public Sub New(ByVal Type As String, ByVal Active As Boolean)
		MyBase.New(Type, Active)
		TenantCollection = New ArrayList()
		TenantInCommonCollection = New ArrayList()
	End Sub

#End Region 'end overload variations of constructor

#Region "Constructors"
	Public Sub New(ByVal Type As String, ByVal Active As Boolean, ByVal ShortName As String, ByVal Status As String, _
	ByVal OwnershipPercentage As Decimal, ByVal Address As Address, ByVal AcquisitionDate As Date, ByVal Value As Decimal, _
	ByVal TaxPaid As Decimal, ByVal CostOfPurchase As Double, ByVal Description As String, _
	ByVal ManagedBy As BusinessCard, ByVal DateBuilt As Date, ByVal GeneratesRevenue As Boolean, _
	ByVal Insurer As BusinessCard, ByVal InsuredValue As Decimal, ByVal PolicyNumber As String, _
	ByVal PolicyDescription As String, ByVal PolicyStartDate As Date, ByVal PolicyRenewalDate As Date, _
	ByVal DepreciationRequired As Boolean, ByVal GLRevenueAccount As Account, ByVal GLExpenseAccount As Account, ByVal GLDepreciationAccount As Account)
		MyBase.New(Type, Active)
		'Set all property values in this routine
		Me.ShortName = ShortName
		Me.OwnershipPercentage = OwnershipPercentage
		Me.TenantInCommonCollection = New ArrayList()
		Me.Address = Address
		Me.AcquisitionDate = AcquisitionDate
		Me.Value = Value
		'mark the partial payment as relating to the entire value of the asset through a dummy transaction
		Me.PartialPayments.AddPartialPayment(Today, New PartialPayment(Today, 0D, "None", 0D, 0D, "None", 0D))

		Me.TaxAmountPaidOnPurchase = TaxPaid
		' CType to Decimal throws OverflowException when the Double lies outside the Decimal
		' range.
		Me.CostOfPurchase = CType(CostOfPurchase, Decimal)
		Me.Description = Description
		' ManagedBy, Insurer and GLDepreciationAccount must not be Nothing, since their members
		' are read here and below.
		Me.ManagedByID = ManagedBy.ID
		Me.DateBuilt = DateBuilt
		Me.GeneratesRevenue = GeneratesRevenue
		Me.InsurerID = Insurer.ID
		Me.InsuredValue = InsuredValue
		Me.PolicyNumber = PolicyNumber
		Me.PolicyDescription = PolicyDescription
		Me.PolicyStartDate = PolicyStartDate
		Me.PolicyRenewalDate = PolicyRenewalDate
		Me.DepreciationRequired = DepreciationRequired
		Me.DepreciationExpenseAccountNumber = GLDepreciationAccount.Number
		TenantCollection = New ArrayList()
		colRegularReceipts = New ArrayList()

	End Sub
#End Region 'end constructors

#Region "New depreciation calculations"


	''' <summary>
	''' True if the asset qualifies for discounted capital gains treatment:
	'''  no depreciation has been claimed on it and it was acquired at least
	'''  a year before the specified end date
	''' </summary>
	''' <param name="argEndDate"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function IsDiscountedCGT(ByVal argEndDate As Date) As Boolean
		'can't be discounted if it's been claimed for depreciation
		If AccumulatedDepreciation <> 0 Then Return False
		'held for at least a year before the end date
		If AcquisitionDate <= argEndDate.AddYears(-1) Then Return True

		' Reached when the asset was acquired less than a year before argEndDate. Acquiring
		' exactly one year before it qualifies, through AddYears(-1) and <=.
		Return False
	End Function

	Public Sub SetValueOnDate(ByVal D As Date, ByVal NewValue As Decimal, Optional ByVal BusinessCard As BusinessCard = Nothing)
		' The Revaluation constructor cuts the date to the day. With no BusinessCard, the
		' revaluation's text omits "By".
		Me.RevaluationCollection.AddRevaluation(New Revaluation(D, Me, NewValue, BusinessCard))
	End Sub

#End Region 'end new depreciation calculations


#Region "Standard class Overrides and Functions"

	Public Overrides Function ToString() As String
		Return ShortName

	End Function


	''' <summary>
	''' ArrayList.Add accepts the same tenant more than once.
	''' </summary>
	Public Function AddTenant(ByVal ObjTen As AssetTenant) As Boolean

		'TenantCollection holds the list of tenants who have contracted to use this asset
		TenantCollection.Add(ObjTen)
		Return True
	End Function

	Public Sub RemoveTenant(ByVal ObjTen As AssetTenant)
		' ObjTen.Card must not be Nothing, since its CardName is read before removal.
		System.Diagnostics.Debug.WriteLine("Removing Tenant, Bc : " + ObjTen.Card.CardName + " Ast: " + ID)
		' Removes only the first matching entry, and does nothing when the tenant is absent.
		TenantCollection.Remove(ObjTen)
	End Sub

#End Region 'end overrides

	''' <summary>
	''' Returns the date through to which asset has been depreciated
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function DepreciationThroughToDate() As Date
		' With no depreciation items, depreciation is treated as running through the acquisition
		' date. Otherwise only the first item's date is read.
		If Me.DepreciationSchedule.Items.Count = 0 Then
			Return AcquisitionDate
		Else
			Return DirectCast(Me.DepreciationSchedule.Items(0), DepreciationItem).DepreciatedThroughToDate
		End If
	End Function

#Region " Sale Record "
	Private objSaleRecord As SaleRecord

	Public Property SaleRecord() As SaleRecord
		Get
			Return objSaleRecord
		End Get
		Set(ByVal Value As SaleRecord)
			objSaleRecord = Value
		End Set
	End Property

#End Region


#Region " Reminders"
	Private objReminder As Reminder

	Public Sub AddReminder(ByVal argDate As Date, ByVal argCard As BusinessCard)
		' Only one reminder is held, and a new one replaces any earlier reminder.
		ReminderRecord = New Reminder(argDate, argCard)
	End Sub

	Public Property ReminderRecord() As Reminder
		Get
			Return objReminder
		End Get
		Set(ByVal Value As Reminder)
			objReminder = Value
		End Set
	End Property
#End Region


End Class
