''' <summary>
''' Holds one tenancy on an asset: the asset and tenant card IDs, rent amounts, payment frequency,
''' tax flag and ID, review and start dates, and agreement terms, with "TNT" passed to the base
''' class. The tenant's card is not stored; Card and ToString look it up on each call in the current
''' entity's business card collection by CardID. The payment frequency is kept as the enum's name
''' and turned back into the enum when read.
''' </summary>
<Serializable()> Public Class AssetTenant
	Inherits ManageInvestObjectBase

	Private strAssetID As String
	Private strTenantCardID As String
	''' <summary>
	''' Annual and monthly rent are kept separately, and setting one does not change the other.
	''' </summary>
	Private decAnnualRent As Decimal
	Private decMonthlyRent As Decimal
	''' <summary>
	''' Holds the name of an AssetRentPayable value, as written by the RentPayable setter.
	''' </summary>
	Private strRentPayable As String
	Private blnIncludesTax As Boolean
	Private dteRentReviewDate As Date
	Private strComments As String
	Private strDescriptionOfTenancy As String
	Private strTenancyAgreementTerms As String
	Private dteRentStartDate As Date
	Private strTaxID As String

    ' properties --------------------------------------------------------
	Public Property AssetID() As String
		Get
			Return strAssetID
		End Get

		Set(ByVal Value As String)
			strAssetID = Value
		End Set
	End Property

	Public ReadOnly Property Card() As BusinessCard
		Get
			Return GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(CardID)
		End Get
	End Property

	Public Property CardID() As String
		Get
			Return strTenantCardID
		End Get

		Set(ByVal Value As String)
			strTenantCardID = Value
		End Set
	End Property

	Public Property AnnualRent() As Decimal
		Get
			Return decAnnualRent
		End Get

		Set(ByVal Value As Decimal)
			decAnnualRent = Value
		End Set
	End Property

	Public Property MonthlyRent() As Decimal
		Get
			Return decMonthlyRent
		End Get

		Set(ByVal Value As Decimal)
			decMonthlyRent = Value
		End Set
	End Property

	Public Property RentPayable() As AssetRentPayable
		Get
			' IsDefined accepts only an exact defined name, so an unset value or any other text
			' returns Weekly. A matching name is parsed back, for example "Weekly" gives
			' AssetRentPayable.Weekly.
			If strRentPayable IsNot Nothing AndAlso [Enum].IsDefined(GetType(AssetRentPayable), strRentPayable) Then
				Return CType([Enum].Parse(GetType(AssetRentPayable), strRentPayable, True), AssetRentPayable)
			Else
				Return AssetRentPayable.Weekly
			End If
		End Get

		Set(ByVal Value As AssetRentPayable)
			strRentPayable = Value.ToString()
		End Set
	End Property

	Public Property IncludesTax() As Boolean
		Get
			Return blnIncludesTax
		End Get

		Set(ByVal Value As Boolean)
			blnIncludesTax = Value
		End Set
	End Property

	Public Property TaxID() As String
		Get
			Return strTaxID
		End Get

		Set(ByVal Value As String)
			strTaxID = Value
		End Set
	End Property

	Public Property RentReviewDate() As Date
		Get
			Return dteRentReviewDate
		End Get

		Set(ByVal Value As Date)
			dteRentReviewDate = Value
		End Set
	End Property

	Public Property RentStartDate() As Date
		Get
			Return dteRentStartDate
		End Get

		Set(ByVal Value As Date)
			dteRentStartDate = Value
		End Set
	End Property

	Public Property Terms() As String
		Get
			Return strTenancyAgreementTerms
		End Get

		Set(ByVal Value As String)
			strTenancyAgreementTerms = Value
		End Set
	End Property

	'-----------------------------------------------------------------------
	Public Overrides Function ToString() As String
		' Shows the tenant by the name on its business card, which is looked up again from CardID.
		Return GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(CardID).CardName
	End Function

#Region "Constructors"
	Public Sub New()
		MyBase.New("TNT")
	End Sub

	''' <summary>
	''' Fills the tenant card field directly, which stores the same value as the CardID setter
	''' would.
	''' </summary>
	Public Sub New(ByVal argAssetID As String, ByVal argTenantID As String)
		MyBase.New("TNT")
		Me.AssetID = argAssetID
		Me.strTenantCardID = argTenantID
	End Sub
#End Region
	Private ObjTransactionLock As New Object
End Class
