' Declares the enumerations shared across the program, covering accounting periods and account
' types, asset and derivative classes, transaction kinds, form modes, hashing choices, registry
' and activation states, and UI filter options. Most are marked serializable so their values can
' be persisted with the objects that hold them. Unless a member is given a value, members take
' consecutive integers from 0 in declaration order, so inserting or reordering members changes the
' meaning of any value already stored.
#Region "Imports"

Imports System.Runtime.InteropServices
Imports Microsoft.Win32

#End Region

#Region "Enums"
#Region "Unfiltered Enums"

''' <summary>
''' Members hold positional values, not the counts they name: One is 0, Four is 1, Twelve is 2 and
''' Thirteen is 3, so the period count must be mapped explicitly rather than cast from the value.
''' </summary>
<Serializable()> _
Public Enum AccountingPeriods

    One
    Four
    Twelve
    Thirteen

End Enum

<Serializable()> _
Public Enum AccountType
    Asset
    Liability
    Equity
    Income
    Expense
End Enum

Public Enum ActivationMode
    WebService
    OverrideCode
End Enum

<Serializable()> _
Public Enum AnalysisMode
    Income
    Expense
End Enum

<Serializable()> _
Public Enum AssetClassType
    StandardFinancial
    DerivativeFinancial
    Physical
    Cash
End Enum

<SerializableAttribute()> _
Public Enum AssetRentPayable

    Weekly
    Fortnightly
    Monthly
    Quarterly

End Enum

<SerializableAttribute()> _
Public Enum AssetStatus

    Current
    Sold
    ''' <summary>
    ''' Short is a Visual Basic keyword, so the member name must be bracketed to be used as an
    ''' identifier.
    ''' </summary>
    [Short]
End Enum

<Serializable()> _
Public Enum AutoTextBoxType
    Account
    BusinessCard
    Investor
End Enum

<Serializable()> _
Public Enum BusinessCardType
    Business
    Individual
End Enum

<Serializable()> _
Public Enum CapitalGainRuleAppliesTo
    All
    AllFinancial
    AllPhysical
End Enum

<Serializable()> _
Public Enum DepreciationType
    ''' <summary>
    ''' Numbering starts at 1, so DiminishingValue is 2 and a default-initialised variable of this
    ''' type (0) matches no named member.
    ''' </summary>
    StraightLine = 1
    DiminishingValue
End Enum

<SerializableAttribute()> _
Public Enum DerivativeAction
    Take
    Write
End Enum

<Serializable()> _
Public Enum DerivativeStyle
    European
    American
End Enum

<Serializable()> _
Public Enum DerivativeType
    ''' <summary>
    ''' Call is a Visual Basic keyword, so the bracketed form is needed for the member name.
    ''' </summary>
    [CALL]
    PUT
End Enum

<SerializableAttribute()> _
Public Enum DividendDistributionType
    Dividend
    Distribution
End Enum

Public Enum EnuTransType
    BUY
    DV
    SELL
    DS
    DVR
    DSR
End Enum

<SerializableAttribute()> _
Public Enum FinancialStandardPurchaseType

    NewPurchase
    DividendReinvestment
    DistributionReinvestment

End Enum

<Serializable()> _
Public Enum FormMode
    View
    Add
    Edit
End Enum

<SerializableAttribute()> _
Public Enum GICSUnitType
    ''' <summary>
    ''' Explicit start at 1 makes the levels run Sector 1, IndustryGroup 2, Industry 3, SubIndustry
    ''' 4, with 0 matching no level.
    ''' </summary>
    Sector = 1
    IndustryGroup
    Industry
    SubIndustry
End Enum

<SerializableAttribute()> _
Public Enum Gender
    Male
    Female
End Enum

Public Enum HashType
    MD5
    SHA1
    SHA256
    SHA384
    SHA512
End Enum

<Serializable()> _
Public Enum JournalType
    Neither
    Sale
    Purchase
End Enum

<SerializableAttribute()> _
Public Enum LineItemType
    Debit
    Credit
End Enum

<Serializable()> _
Public Enum LongShort
    Long_Buy
    Short_Sell
End Enum

Public Enum MIActivationLevel
    Demo
    Activated
End Enum

<SerializableAttribute()> _
Public Enum PaymentOrReceipt
    Payment
    Receipt
End Enum

Public Enum RegistryExistence
    Both
    Main
    Backup
    None
End Enum

<SerializableAttribute()> _
Public Enum RevenueSplitApproach
    ByCostBase
    ByNumberOfUnits
End Enum

<Serializable()> _
Public Enum SchedulePeriod
    Choose
    Days
    Weeks
    Months
    Quarters
End Enum

Public Enum TaskbarCoverage
    Cover
    Uncover
End Enum

<SerializableAttribute()> _
Public Enum Title
    Mr
    Ms
    Mrs
    Miss
    Dr
End Enum

<SerializableAttribute()> _
Public Enum TransactionType

    OpeningBalance
    GeneralJournal
    CashReceipt
    CashPayment
End Enum

#End Region

#Region "Filter Enums"

''' <summary>
''' None takes 0, which shifts every account kind up by one relative to AccountType; for example
''' Income is 4 here but 3 in AccountType, so converting between the two needs an offset of one.
''' </summary>
<SerializableAttribute()> _
Public Enum AccountPickerFilter
    None
    Asset
    Liability
    Equity
    Income
    Expense
End Enum

<Serializable()> _
Public Enum AdditionalInfoType
    None
    AssetPurchase
    AssetSale
    SplitOrConsolidation
    Demerger
    BonusShares
    CapitalReturn
    ScripForScrip
    PartialPayment
    DividendOrDistribution
    MarkToMarket
    EndOfPeriodProcessing
    Depreciation
End Enum

<Serializable()> _
Public Enum TypeAnalysisUnitFilter
    TransactionType
    AccountNumber
    Item
End Enum

#End Region

#End Region
