' Holds one investment entity in memory as a serializable object graph: its settings, folders and
' dates, and the collections for accounts, transactions, assets, taxes, corporate actions,
' reminders and bank records. The Entity constructor gives most of these a new empty collection,
' so other code can add to them at once, and a deserialization hook rebuilds the stored culture
' from its name. The default indexer walks the asset collection at a chosen date, uses AddAsset to
' filter out some derivatives, and sums the value held per allocation category. EntityDefinition
' pairs an entity's name with its file path and splits that path into folder and file name.
' Exchange and ExchangeCollection hold markets, which sort by suffix and are found by suffix or
' name without regard to case or surrounding spaces.
#Region "Entity Class"
''' <summary>
''' Marked Serializable, so all of the fields below are written out and read back with the object,
''' and the objects they hold must be serializable too for that to succeed.
''' </summary>
<Serializable()> _
Public Class Entity
    Inherits ManageInvestObjectBase


#Region "Properties (Global)"

#Region "Entity Properties"
    Private colCapitalGainRuleCollection As CapitalGainRuleCollection
    Private strBusinessCardID As String
    Private strEntityName As String
    Private strType As String
    Private blnPasswordProtectionOn As Boolean
    ''' <summary>
    ''' Stays Nothing after construction until a culture is assigned; RenewCultureInfo leaves a
    ''' Nothing culture as it is when the entity is read back.
    ''' </summary>
    Private cltCulture As Globalization.CultureInfo
    Private strVersionNumber As String
    Private strVersionLetter As String
    Private dteDateFormed As Date
    Private colMarkToMarkets As MarkToMarketCollection
    Private colBankAccounts As BankAccountCollection
    Private colBankReconciliations As ReconciliationCollection
    Private colNotesToAccounts As NotesCollection
    Private strPassword As String
    Private colAccountReferences As System.Collections.Hashtable 'holds a copy of the Accouant Collection items <ACCID, AccountBase>
    Private strDataSourceFolder As String
    Private strBackupDataSourceFolder As String
    Private strAttachmentsFolder As String
    Private dteLastUse As Date
    Private dteLastBackup As Date
    ''' <summary>
    ''' The constructor sets both dates to Nothing, which for a Date is Date.MinValue, so a period
    ''' that was never set reads as 1 January of year 1 rather than as an empty value.
    ''' </summary>
    Private dteStartOfPeriod, dteEndOfPeriod As Date

    Public Property BaseCurrencyCode() As String
        Get
            Return Me.strBaseCurrencyCode
        End Get
        Set(ByVal Value As String)
            Me.strBaseCurrencyCode = Value
        End Set
    End Property

    ''' <summary>
    ''' The constructor sets this to Today, so a new entity starts with the date of creation at
    ''' midnight, paired with the name of the machine it was created on.
    ''' </summary>
    Public Property LastOpenDate() As System.DateTime
        Get
            Return Me.dteLastOpenDate
        End Get
        Set(ByVal Value As System.DateTime)
            Me.dteLastOpenDate = Value
        End Set
    End Property

    Public Property LastOpenComputerName() As System.String
        Get
            Return Me.strLastOpenComputerName
        End Get
        Set(ByVal Value As System.String)
            Me.strLastOpenComputerName = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as True from the constructor; nothing in this class sets it back to False.
    ''' </summary>
    Public Property IsOpen() As Boolean
        Get
            Return Me.blnIsOpen
        End Get
        Set(ByVal Value As Boolean)
            Me.blnIsOpen = Value
        End Set
    End Property

    Public Property EndOfPeriodCollection() As EndOfPeriodCollection
        Get
            Return Me.colEndOfPeriodCollection
        End Get
        Set(ByVal Value As EndOfPeriodCollection)
            Me.colEndOfPeriodCollection = Value
        End Set
    End Property

    Public Property UseStandardMenu() As Boolean
        Get
            Return Me.BlnUseStandardMenu
        End Get
        Set(ByVal Value As Boolean)
            Me.BlnUseStandardMenu = Value
        End Set
    End Property

    Public Property CardID() As String
        Get
            Return Me.strBusinessCardID
        End Get
        Set(ByVal Value As String)
            Me.strBusinessCardID = Value
        End Set
    End Property


    Public Property Name() As String
        Get
            Return Me.strEntityName
        End Get
        Set(ByVal Value As String)
            Me.strEntityName = Value
        End Set
    End Property


    Public Property EntityType() As String
        Get
            Return Me.strType
        End Get
        Set(ByVal Value As String)
            Me.strType = Value
        End Set
    End Property


    ''' <summary>
    ''' The constructor supplies an empty ArrayList, so callers can add codes to it without a
    ''' Nothing check.
    ''' </summary>
    Public Property DoNotPromptCodes() As ArrayList
        Get
            Return Me.colDoNotPromptCodes
        End Get
        Set(ByVal Value As ArrayList)
            Me.colDoNotPromptCodes = Value
        End Set

    End Property


    Public Property PasswordOn() As Boolean
        Get
            Return Me.blnPasswordProtectionOn
        End Get
        Set(ByVal Value As Boolean)
            Me.blnPasswordProtectionOn = Value
        End Set
    End Property

    Public Property CultureInfo() As Globalization.CultureInfo
        Get
            Return Me.cltCulture
        End Get
        Set(ByVal Value As Globalization.CultureInfo)
            Me.cltCulture = Value
        End Set
    End Property

    ''' <summary>
    ''' A culture read back from the file is made again from its name: under Mono a deserialized
    ''' CultureInfo lacks its formats and text rules.
    ''' </summary>
    <Runtime.Serialization.OnDeserialized()> _
    Private Sub RenewCultureInfo(ByVal argContext As Runtime.Serialization.StreamingContext)
        ' The rebuilt culture is made from the name alone, so any change made to the old object's
        ' number or date formats is not carried over.
        If Not Me.cltCulture Is Nothing Then Me.cltCulture = New Globalization.CultureInfo(Me.cltCulture.Name)
    End Sub

    Public Property VersionNumber() As String
        Get
            Return Me.strVersionNumber
        End Get
        Set(ByVal Value As String)
            Me.strVersionNumber = Value
        End Set
    End Property

    Public Property VersionLetter() As String
        Get
            Return Me.strVersionLetter
        End Get
        Set(ByVal Value As String)
            Me.strVersionLetter = Value
        End Set
    End Property

    ''' <summary>
    ''' Both the getter and the setter drop the time of day, so setting 3 March at 14:30 stores and
    ''' returns 3 March at 00:00, and a stored value can never carry a time.
    ''' </summary>
    Public Property DateFormed() As Date
        Get
            Return Me.dteDateFormed.Date
        End Get
        Set(ByVal Value As Date)
            Me.dteDateFormed = Value.Date
        End Set
    End Property

    Public Property MarkToMarketCollection() As MarkToMarketCollection
        Get
            Return Me.colMarkToMarkets
        End Get
        Set(ByVal Value As MarkToMarketCollection)
            Me.colMarkToMarkets = Value
        End Set
    End Property

    Public Property BankAccountCollection() As BankAccountCollection
        Get
            Return Me.colBankAccounts
        End Get
        Set(ByVal Value As BankAccountCollection)
            Me.colBankAccounts = Value
        End Set
    End Property

    Public Property BankReconciliationCollection() As ReconciliationCollection
        Get
            Return Me.colBankReconciliations
        End Get
        Set(ByVal Value As ReconciliationCollection)
            Me.colBankReconciliations = Value
        End Set
    End Property

    Public Property NotesCollection() As NotesCollection
        Get
            Return Me.colNotesToAccounts
        End Get
        Set(ByVal Value As NotesCollection)
            Me.colNotesToAccounts = Value
        End Set
    End Property

    Public Property GICSCollection() As GICSCollection
        Get
            Return Me.colGICS
        End Get
        Set(ByVal Value As GICSCollection)
            Me.colGICS = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return Me.strPassword
        End Get
        Set(ByVal Value As String)
            Me.strPassword = Value
        End Set
    End Property

    Public Property AccountReferences() As System.Collections.Hashtable
        Get
            Return Me.colAccountReferences
        End Get
        Set(ByVal Value As System.Collections.Hashtable)
            Me.colAccountReferences = Value
        End Set
    End Property

    Public Property DataFolder() As String
        Get
            Return Me.strDataSourceFolder
        End Get
        Set(ByVal Value As String)
            Me.strDataSourceFolder = Value
        End Set
    End Property

    Public Property BackupFolder() As String
        Get
            Return Me.strBackupDataSourceFolder
        End Get
        Set(ByVal Value As String)
            Me.strBackupDataSourceFolder = Value
        End Set
    End Property

    Public Property AttachmentsFolder() As String
        Get
            Return Me.strAttachmentsFolder
        End Get
        Set(ByVal Value As String)
            Me.strAttachmentsFolder = Value
        End Set
    End Property

    Public Property LastUseDate() As Date
        Get
            Return Me.dteLastUse
        End Get
        Set(ByVal Value As Date)
            Me.dteLastUse = Value
        End Set
    End Property

    Public Property LastBackup() As Date
        Get
            Return Me.dteLastBackup
        End Get
        Set(ByVal Value As Date)
            Me.dteLastBackup = Value
        End Set
    End Property

    Public Property StartOfPeriod() As Date
        Get
            Return Me.dteStartOfPeriod
        End Get
        Set(ByVal Value As Date)
            Me.dteStartOfPeriod = Value
        End Set
    End Property

    Public Property EndOfPeriod() As Date
        Get
            Return Me.dteEndOfPeriod
        End Get
        Set(ByVal Value As Date)
            Me.dteEndOfPeriod = Value
        End Set
    End Property

#End Region

#Region "Entity Financial Data"

    'the account collection holds current accounts
    Private colAccounts As AccountCollection
    'the transaction collection holds current transactions
    Private colTransactions As TransactionCollection
    'the dividend collection holds current dividends
    Private colDividends As DividendCollection
    'the template collection holds current templates
    Private colTemplates As TemplateCollection
    'the asset collection holds current assets
    Private colAssets As AssetCollection
    'the asset class collection holds current asset classes
    Private colAssetClasses As AssetClassCollection
    'the asset allocation table holds current allocation information at reporting dates
    Private hshAssetAllocationsTable As AssetAllocationTable
    'the consumption tax collection
    Private colConsumptionTaxes As ConsumptionTaxCollection
    'the income tax collection
    Private colIncomeTaxes As IncomeTaxScheduleCollection
    'the exchange collection holds current exchanges
    Private colExchanges As ExchangeCollection
    'the business card collection holds current business cards
    Private colBusinessCards As BusinessCardCollection
    'the PaymentTypes Collection holds a list of payment exit types
    Private colPaymentTypes As ArrayList
    'the ReceiptTypes Collection holds a list of receipt entrance types
    Private colReceiptTypes As ArrayList
    'the To Do list holds a list of any part in the entity as well as messages not necessarilly linked to the entity
    Private colToDoList As ToDoList
    'the calendar event collection holds future reminders
    Private colCalendarEvents As CalendarEventCollection
    'the GICS collection
    Private colGICS As GICSCollection
    'the CalendarTransactions collection holds future reminders
    Private colCalendarTransactions As CalendarTransactionCollection
    'the minutes Collection holds the pointers to the different minute objects
    Private colMinuteCollection As MinuteCollection
    'flag that indicates the whether the entity is locked or not
    Private blnIsLocked As Boolean
    'flag that indicates to the system that the proper to prompt must be removed or not
    Private colDoNotPromptCodes As ArrayList

    'the split and consolidation object
    Private colSplitConsolidationCollection As SplitConsolidationCollection
    'the Bonus Units object
    Private colBonusUnitsCollection As BonusUnitsCollection
    'the Capital Return object
    Private colCapitalReturnCollection As CapitalReturnCollection
    'the Scrip For Scrip object
    Private colScripForScripCollection As ScripForScripCollection
    'the Demerger object
    Private colDemergerCollection As DemergerCollection

    'the sales and clearing collection used for clearing sold buys
    Private colSalesRecords As SaleRecordCollection

    'holds the opening balance info in case of modification
    Private objOpeningBalanceSave As OpeningBalanceSavedInfo

    ''' <summary>
    ''' Each collection property hands out the stored object itself, so a caller that adds or
    ''' removes items changes the entity's data in place; the setter replaces the whole collection,
    ''' and assigning Nothing leaves later readers without one.
    ''' </summary>
    Public Property AccountCollection() As AccountCollection
        Get
            Return Me.colAccounts
        End Get
        Set(ByVal Value As AccountCollection)
            Me.colAccounts = Value
        End Set
    End Property

    Public Property TransactionCollection() As TransactionCollection
        Get
            Return Me.colTransactions
        End Get
        Set(ByVal Value As TransactionCollection)
            Me.colTransactions = Value
        End Set
    End Property

    Public Property DividendCollection() As DividendCollection
        Get
            Return Me.colDividends
        End Get
        Set(ByVal Value As DividendCollection)
            Me.colDividends = Value
        End Set
    End Property

    Public Property TemplateCollection() As TemplateCollection
        Get
            Return Me.colTemplates
        End Get
        Set(ByVal Value As TemplateCollection)
            Me.colTemplates = Value
        End Set
    End Property

    Public Property AssetCollection() As AssetCollection
        Get
            Return Me.colAssets
        End Get
        Set(ByVal Value As AssetCollection)
            Me.colAssets = Value
        End Set
    End Property

    Public Property AssetClassCollection() As AssetClassCollection
        Get
            Return Me.colAssetClasses
        End Get
        Set(ByVal Value As AssetClassCollection)
            Me.colAssetClasses = Value
        End Set
    End Property

    Public Property AssetAllocationTable() As AssetAllocationTable
        Get
            Return Me.hshAssetAllocationsTable
        End Get
        Set(ByVal Value As AssetAllocationTable)
            Me.hshAssetAllocationsTable = Value
        End Set
    End Property

    Public Property ConsumptionTaxCollection() As ConsumptionTaxCollection
        Get
            Return Me.colConsumptionTaxes
        End Get
        Set(ByVal Value As ConsumptionTaxCollection)
            Me.colConsumptionTaxes = Value
        End Set
    End Property

    Public Property IncomeTaxScheduleCollection() As IncomeTaxScheduleCollection
        Get
            Return Me.colIncomeTaxes
        End Get
        Set(ByVal Value As IncomeTaxScheduleCollection)
            Me.colIncomeTaxes = Value
        End Set
    End Property

    Public Property ExchangeCollection() As ExchangeCollection
        Get
            Return Me.colExchanges
        End Get
        Set(ByVal Value As ExchangeCollection)
            Me.colExchanges = Value
        End Set
    End Property

    Public Property BusinessCardCollection() As BusinessCardCollection
        Get
            Return Me.colBusinessCards
        End Get
        Set(ByVal Value As BusinessCardCollection)
            Me.colBusinessCards = Value
        End Set
    End Property

    Public Property PaymentTypes() As ArrayList
        Get
            Return Me.colPaymentTypes
        End Get
        Set(ByVal Value As ArrayList)
            Me.colPaymentTypes = Value
        End Set
    End Property

    Public Property ReceiptTypes() As ArrayList
        Get
            Return Me.colReceiptTypes
        End Get
        Set(ByVal Value As ArrayList)
            Me.colReceiptTypes = Value
        End Set
    End Property

    Public Property ToDoList() As ToDoList
        Get
            Return Me.colToDoList
        End Get
        Set(ByVal Value As ToDoList)
            Me.colToDoList = Value
        End Set
    End Property

    Public Property CalendarEvents() As CalendarEventCollection
        Get
            Return Me.colCalendarEvents
        End Get
        Set(ByVal Value As CalendarEventCollection)
            Me.colCalendarEvents = Value
        End Set
    End Property

    Public Property Minutes() As MinuteCollection
        Get
            Return Me.colMinuteCollection
        End Get
        Set(ByVal Value As MinuteCollection)
            Me.colMinuteCollection = Value
        End Set
    End Property

    Public Property CalendarTransactions() As CalendarTransactionCollection
        Get
            Return Me.colCalendarTransactions
        End Get
        Set(ByVal Value As CalendarTransactionCollection)
            Me.colCalendarTransactions = Value
        End Set
    End Property

    Public Property IsLocked() As Boolean
        Get
            Return Me.blnIsLocked
        End Get
        Set(ByVal Value As Boolean)
            Me.blnIsLocked = Value
        End Set
    End Property

#End Region

#Region "Sub Entities"
    'used only for the RunCode method
    Private colSubEntities As ArrayList
    Private strTopLevelEntityName As String

    ''' <summary>
    ''' Holds untyped items, so each reader must cast what it takes out; the constructor makes it
    ''' empty.
    ''' </summary>
    Public Property SubEntities() As ArrayList
        Get
            Return Me.colSubEntities
        End Get
        Set(ByVal Value As ArrayList)
            Me.colSubEntities = Value
        End Set
    End Property

    Public Property TopLevelEntityName() As String
        Get
            Return Me.strTopLevelEntityName
        End Get
        Set(ByVal Value As String)
            Me.strTopLevelEntityName = Value
        End Set
    End Property

#End Region

    Public Property CapitalGainRuleCollection() As CapitalGainRuleCollection
        Get
            Return Me.colCapitalGainRuleCollection
        End Get
        Set(ByVal Value As CapitalGainRuleCollection)
            Me.colCapitalGainRuleCollection = Value
        End Set
    End Property

    Public Property SplitConsolidationCollection() As SplitConsolidationCollection
        Get
            Return Me.colSplitConsolidationCollection
        End Get
        Set(ByVal Value As SplitConsolidationCollection)
            Me.colSplitConsolidationCollection = Value
        End Set
    End Property

    Public Property BonusUnitsCollection() As BonusUnitsCollection
        Get
            Return Me.colBonusUnitsCollection
        End Get
        Set(ByVal Value As BonusUnitsCollection)
            Me.colBonusUnitsCollection = Value
        End Set
    End Property

    Public Property CapitalReturnCollection() As CapitalReturnCollection
        Get
            Return Me.colCapitalReturnCollection
        End Get
        Set(ByVal Value As CapitalReturnCollection)
            Me.colCapitalReturnCollection = Value
        End Set
    End Property

    Public Property ScripForScripCollection() As ScripForScripCollection
        Get
            Return Me.colScripForScripCollection
        End Get
        Set(ByVal Value As ScripForScripCollection)
            Me.colScripForScripCollection = Value
        End Set
    End Property

    Public Property DemergerCollection() As DemergerCollection
        Get
            Return Me.colDemergerCollection
        End Get
        Set(ByVal Value As DemergerCollection)
            Me.colDemergerCollection = Value
        End Set
    End Property

    Public Property SaleRecordCollection() As SaleRecordCollection
        Get
            Return Me.colSalesRecords
        End Get
        Set(ByVal Value As SaleRecordCollection)
            Me.colSalesRecords = Value
        End Set
    End Property

    'this holds the information necessary to use the web form framework
    Private objWebPreferences As WebPreferences

    Public Property WebPreferences() As WebPreferences
        Get
            Return Me.objWebPreferences
        End Get
        Set(ByVal Value As WebPreferences)
            Me.objWebPreferences = Value
        End Set
    End Property

    Public Property OpeningBalanceSave() As OpeningBalanceSavedInfo
        Get
            Return Me.objOpeningBalanceSave
        End Get
        Set(ByVal Value As OpeningBalanceSavedInfo)
            Me.objOpeningBalanceSave = Value
        End Set
    End Property

#End Region


    Dim ObjTransactionLock As New Object
    Private BlnUseStandardMenu As Boolean

    Private colEndOfPeriodCollection As EndOfPeriodCollection
    Private strBaseCurrencyCode As String

    Private dteLastOpenDate As System.DateTime
    Private strLastOpenComputerName As System.String
    Private blnIsOpen As Boolean

    ''' <summary>
    ''' Nullable flags have three states, so Nothing stays distinct from False; the constructor sets
    ''' ShowToolTips to True but leaves the exchange converter message flag Nothing.
    ''' </summary>
    Private blnShowToolTips As System.Nullable(Of Boolean)
    Private blnShowForeignExchangeConverterMessage As System.Nullable(Of Boolean)

    ''' <summary>
    ''' Settings of the watch-list and technical-analysis screens, created by those screens when
    ''' Nothing.
    ''' </summary>
    Public TechnicalAnalysisDefaults As TechnicalAnalysisDefaults
    ''' <summary>
    ''' The constructor creates neither the dictionary nor the defaults object, so both are Nothing
    ''' until assigned, and WatchListRefreshTime starts at 0.
    ''' </summary>
    Public WatchListCollection As Generic.Dictionary(Of String, WatchList)
    Public WatchListRefreshTime As Decimal

#Region "Get Value on date"

    ''' <summary>
    ''' Default indexer, so entity(someDate) gives a Hashtable from category name to Decimal value
    ''' at that date. Each asset that is not sold on the date and passes AddAsset is valued, then
    ''' its value goes to "Cash" if its ID is AST0001, to "Unallocated" if its allocation table
    ''' totals 0, or else is split across its allocations by percentage. Keys repeat across assets,
    ''' so equal names add into one total. With no assets held the table comes back empty.
    ''' </summary>
    Default Public ReadOnly Property AssetValuesByAllocationCategory(ByVal argDate As Date) As Collections.Hashtable
        Get
            Dim hshSummary As New Collections.Hashtable
            ' The assets are read from this instance's AssetCollection, so the result follows
            ' the entity that is indexed.
            With Me
                ' Throws NullReferenceException if AssetCollection has been set to Nothing, since
                ' Items is read from it directly.
                For Each objAsset As Asset In .AssetCollection.Items
                    ' Only the Sold status is excluded, so an asset in any other status on argDate
                    ' is counted.
                    If Not objAsset.Status(argDate) = AssetStatus.Sold Then
                        If Me.AddAsset(objAsset) Then
                            Dim decAmount As Decimal = 0
                            ' A physical asset's NewValue is taken as its whole worth, while any
                            ' other asset's NewValue is treated as a price per unit and multiplied
                            ' by the units owned on argDate; 10.50 per unit with 200 units gives
                            ' 2100.
                            If TypeOf objAsset Is PhysicalAsset Then
                                decAmount = objAsset.GetValueOn(argDate).NewValue
                            Else
                                'will use current price rather than purchased price
                                decAmount = objAsset.GetValueOn(argDate).NewValue * CType(objAsset, FinancialBase).NumberOfUnitsOwned(argDate)
                            End If

                            ' The comparison is exact and case-sensitive, so only the ID AST0001
                            ' goes to the Cash bucket, and that asset's allocation table is never
                            ' read.
                            If Not objAsset.ID.Equals("AST0001") Then
                                If objAsset.AssetAllocationTable.Total = 0 Then
                                    ' A category is created on first sight and added to
                                    ' afterwards; an allocation that happens to be named
                                    ' "Unallocated" or "Cash" merges into these same keys.
                                    If Not hshSummary.ContainsKey("Unallocated") Then
                                        hshSummary.Add("Unallocated", decAmount)
                                    Else
                                        hshSummary.Item("Unallocated") += decAmount
                                    End If
                                Else
                                    ' Each allocation gets its share of the amount: 1000 with
                                    ' allocations of 60 and 40 percent gives 600 and 400. The
                                    ' shares add back to the full amount only when the percentages
                                    ' sum to 100, and any shortfall is not added to any category.
                                    For Each objAllocation As AssetAllocationUnit In objAsset.AssetAllocationTable.SortedList
                                        Dim decHoldingDisplay As Decimal = decAmount * (objAllocation.Percentage / 100)
                                        If Not hshSummary.ContainsKey(objAllocation.Name) Then
                                            hshSummary.Add(objAllocation.Name, decHoldingDisplay)
                                        Else
                                            hshSummary.Item(objAllocation.Name) += decHoldingDisplay
                                        End If
                                    Next
                                End If
                            Else
                                If Not hshSummary.ContainsKey("Cash") Then
                                    hshSummary.Add("Cash", decAmount)
                                Else
                                    hshSummary.Item("Cash") += decAmount
                                End If
                            End If
                        End If
                    End If
                Next
            End With
            Return hshSummary
        End Get
    End Property

    ''' <summary>
    ''' Decides whether an asset counts towards the allocation summary: a FinancialDerivative counts
    ''' only when its DerivativeAction is Take, any other derivative action returns False, and every
    ''' asset that is not a derivative returns True.
    ''' </summary>
    Private Function AddAsset(ByVal ArgAsset As Asset) As Boolean
        If TypeOf ArgAsset Is FinancialDerivative Then
            Select Case CType(ArgAsset, FinancialDerivative).DerivativeAction
                Case DerivativeAction.Take
                    Return True
                Case Else
                    Return False
            End Select
        Else
            Return True
        End If
    End Function

#End Region


    Public Property ShowToolTips() As System.Nullable(Of Boolean)
        Get
            Return Me.blnShowToolTips
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            Me.blnShowToolTips = Value
        End Set
    End Property

    Public Property ShowForeignExchnageConverterMessage() As System.Nullable(Of Boolean)
        Get
            Return Me.blnShowForeignExchangeConverterMessage
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            Me.blnShowForeignExchangeConverterMessage = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes "ENT" to the base, as EntityRegistry and EntityDefinition also do, and then gives
    ''' every field set below a starting value, so a new entity has empty collections rather than
    ''' Nothing for most of them; CultureInfo, the watch-list fields and
    ''' ShowForeignExchnageConverterMessage are left unset.
    ''' </summary>
    Public Sub New()
        MyBase.New("ENT")
        Me.CardID = ""
        Me.EntityType = "other"
        Me.Password = ""
        Me.DataFolder = ""
        Me.BackupFolder = ""
        Me.AttachmentsFolder = ""
        ' Today carries no time of day, so both dates start at midnight of the day the entity was
        ' created.
        Me.LastBackup = Today
        Me.LastUseDate = Today
        Me.StartOfPeriod = Nothing
        Me.EndOfPeriod = Nothing
        Me.MarkToMarketCollection = New MarkToMarketCollection
        Me.AccountCollection = New AccountCollection
        Me.TransactionCollection = New TransactionCollection
        Me.TemplateCollection = New TemplateCollection
        Me.AssetCollection = New AssetCollection
        Me.AssetClassCollection = New AssetClassCollection
        Me.DividendCollection = New DividendCollection
        Me.ConsumptionTaxCollection = New ConsumptionTaxCollection
        Me.IncomeTaxScheduleCollection = New IncomeTaxScheduleCollection
        Me.ExchangeCollection = New ExchangeCollection
        Me.BusinessCardCollection = New BusinessCardCollection
        Me.NotesCollection = New NotesCollection
        Me.PaymentTypes = New ArrayList
        Me.ReceiptTypes = New ArrayList
        Me.GICSCollection = New GICSCollection
        Me.AccountReferences = New Collections.Hashtable

        Me.ToDoList = New ToDoList
        Me.CalendarEvents = New CalendarEventCollection

        Me.SplitConsolidationCollection = New SplitConsolidationCollection
        Me.BonusUnitsCollection = New BonusUnitsCollection
        Me.CapitalReturnCollection = New CapitalReturnCollection
        Me.ScripForScripCollection = New ScripForScripCollection
        Me.DemergerCollection = New DemergerCollection

        'sales and clearing
        Me.SaleRecordCollection = New SaleRecordCollection

        Me.CalendarTransactions = New CalendarTransactionCollection

        Me.BankAccountCollection = New BankAccountCollection
        Me.BankReconciliationCollection = New ReconciliationCollection

        Me.Minutes = New MinuteCollection

        Me.CapitalGainRuleCollection = New CapitalGainRuleCollection

        Me.IsLocked = False

        'used by the run code function
        Me.SubEntities = New ArrayList

        'default is true
        Me.PasswordOn = True

        Me.WebPreferences = New WebPreferences

        'this is initialised when the save button is pressed on the first window
        'and removed and enabled once the system has been saved.  Only at that point is 
        'is transfered to the infobase
        Me.OpeningBalanceSave = Nothing

        Me.UseStandardMenu = True

        'placeholder for all do not prompt codes
        Me.DoNotPromptCodes = New ArrayList


        Me.EndOfPeriodCollection = New EndOfPeriodCollection

        Me.BaseCurrencyCode = ""
        Me.LastOpenDate = Today
        ' Taken from the machine that runs the constructor, together with LastOpenDate and IsOpen,
        ' so a new entity is recorded as open on that machine.
        Me.LastOpenComputerName = My.Computer.Name
        Me.IsOpen = True
        Me.ShowToolTips = True

    End Sub


End Class
#End Region

#Region "Entity Registry"
''' <summary>
''' A collection that passes the same "ENT" code to its base as Entity and EntityDefinition; it adds
''' no members of its own, so any lookup comes from ManageInvestCollectionBase.
''' </summary>
<Serializable()> _
Public Class EntityRegistry
    Inherits ManageInvestCollectionBase

    Public Sub New()
        MyBase.New("ENT")
    End Sub

End Class
#End Region

#Region "Entity Definition"

''' <summary>
''' Pairs an entity's display name with the full path of its file, so an entity can be listed and
''' located without loading it; PathOnly and FileNameOnlyWithExtension are worked out from FullPath
''' on each read and are not stored.
''' </summary>
<Serializable()> _
Public Class EntityDefinition
    Inherits ManageInvestObjectBase

    'this object stores the name of each entity as a risover object
    'holds the name of the entity 
    Private strEntityName As String

    'holds the full path of the entity's location
    Private strEntityFullPath As String


    Public Property Name() As String
        Get
            Return strEntityName
        End Get
        Set(ByVal Value As String)
            strEntityName = Value
        End Set
    End Property

    Public Property FullPath() As String
        Get
            Return strEntityFullPath
        End Get
        Set(ByVal Value As String)
            strEntityFullPath = Value
        End Set
    End Property

    ''' <summary>
    ''' A path ending in a separator loses only that separator: "C:\Data\" gives "C:\Data".
    ''' </summary>
    Public ReadOnly Property PathOnly() As String
        Get
            ' This takes everything before the last backslash (or slash, as Mono's file dialogs
            ' give). For example, "C:\Data\Fund.mie" gives "C:\Data". A path with neither makes
            ' LastIndexOfAny return -1, and Substring(0, -1) then throws
            ' ArgumentOutOfRangeException. A FullPath of Nothing throws NullReferenceException.
            Return FullPath.Substring(0, FullPath.LastIndexOfAny("\/".ToCharArray()))
        End Get
    End Property

    ''' <summary>
    ''' A path ending in a separator gives an empty result, because everything after the last
    ''' separator is taken and nothing follows it.
    ''' </summary>
    Public ReadOnly Property FileNameOnlyWithExtension() As String
        Get
            ' This takes everything after the last backslash (or slash). For example,
            ' "C:\Data\Fund.mie" gives "Fund.mie". With neither, -1 + 1 is 0, so the whole
            ' FullPath comes back.
            Return FullPath.Substring(FullPath.LastIndexOfAny("\/".ToCharArray()) + 1)
        End Get
    End Property

    Dim ObjTransactionLock As New Object

    ''' <summary>
    ''' Returns Name, so lists and combo boxes that show the object display the entity's name; a
    ''' definition with no name shows nothing.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function

    ''' <summary>
    ''' Both values are stored as given, without trimming or checks, so the path rules of PathOnly
    ''' and FileNameOnlyWithExtension apply only when those properties are read.
    ''' </summary>
    Public Sub New(ByVal argName As String, ByVal argFullPath As String)
        MyBase.New("ENT")
        Me.Name = argName
        Me.FullPath = argFullPath
    End Sub

End Class
#End Region

#Region "Exchnage"
''' <summary>
''' Sorting a list of exchanges orders them by Suffix through CompareTo; ToString returns Name for
''' display.
''' </summary>
<Serializable()> _
Public Class Exchange
    Inherits ManageInvestObjectBase
    Implements IComparable

    'this holds the suffix for the exchnage name\
    Private strSuffix As String
    'this holds the name of the exchange
    Private strName As String
    'this holds the name of the country associated with the exchnage
    Private strCountry As String
    'this holds the name of the currency code associated with the exchnage
    Private strCurrency As String
    'this holds the delimiter used in the table view navigation
    Private strDataDelimitingCharacter As String

    Private blnGroupedByYears As Boolean
    'array of holding the list of taken codes for each exchange
    Private colKnownCodes As ArrayList

    Public Property Suffix() As String
        Get
            Return Me.strSuffix
        End Get
        Set(ByVal Value As String)
            Me.strSuffix = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return Me.strName
        End Get
        Set(ByVal Value As String)
            Me.strName = Value
        End Set
    End Property

    Public Property Country() As String
        Get
            Return Me.strCountry
        End Get
        Set(ByVal Value As String)
            Me.strCountry = Value
        End Set
    End Property

    Public Property CurrencyCode() As String
        Get
            Return Me.strCurrency
        End Get
        Set(ByVal Value As String)
            Me.strCurrency = Value
        End Set
    End Property

    'this implies how this data is used.  Every change in the value of this character will cause a grouping in the data shown
    Public Property DataDelimitingCharacter() As String
        Get
            Return Me.strDataDelimitingCharacter
        End Get
        Set(ByVal Value As String)
            Me.strDataDelimitingCharacter = Value
        End Set
    End Property

    Public Property GroupedByYears() As Boolean
        Get
            Return Me.blnGroupedByYears
        End Get
        Set(ByVal Value As Boolean)
            Me.blnGroupedByYears = Value
        End Set
    End Property

    Public Property KnownCodes() As ArrayList
        Get
            Return Me.colKnownCodes
        End Get
        Set(ByVal Value As ArrayList)
            Me.colKnownCodes = Value
        End Set
    End Property

    Dim ObjTransactionLock As New Object


    Public Overrides Function ToString() As String
        Return Name
    End Function

    ''' <summary>
    ''' Country, name, currency code and delimiter are trimmed, so any of them passed as Nothing
    ''' throws NullReferenceException here. KnownCodes is created empty only in this constructor.
    ''' </summary>
    Public Sub New(ByVal argCountry As String, ByVal argName As String, ByVal argSuffix As String, ByVal argCurrencyCode As String, ByVal argDelimiter As String)
        MyBase.New("EXC")
        Me.Country = argCountry.Trim()
        Me.Name = argName.Trim()
        ' A Nothing suffix is allowed and leaves Suffix as Nothing, but CompareTo and the lookups
        ' in ExchangeCollection then throw NullReferenceException when they reach this exchange.
        If Not argSuffix Is Nothing Then
            Me.Suffix = argSuffix.Trim()
        End If
        Me.CurrencyCode = argCurrencyCode.Trim()
        Me.KnownCodes = New ArrayList
        Me.DataDelimitingCharacter = argDelimiter.Trim
    End Sub

    ''' <summary>
    ''' Sets nothing beyond the base code, so every string and KnownCodes stays Nothing until
    ''' assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New("EXC")
    End Sub


#Region "Implementation of the IComparable Interface"

    'compare this object to any arg object.  
    'If the 2 objects are not the same type then try to reurn the compare to of the Key name
    Public Overloads Function CompareTo(ByVal arg As Object) As Integer Implements IComparable.CompareTo
        ' Uses String.CompareTo, so the order is culture-aware and a Suffix of Nothing on the
        ' argument sorts before this one; a non-Exchange argument throws InvalidCastException, and
        ' a Nothing argument or a Nothing Suffix on this instance throws NullReferenceException.
        ' For example, "AX" against "NZ" gives a negative result.
        Return Me.Suffix.CompareTo(CType(arg, Exchange).Suffix)
    End Function

#End Region

End Class
#End Region

#Region "Exchange Collection"
<Serializable()> _
Public Class ExchangeCollection
    Inherits ManageInvestCollectionBase

    Dim ObjTransactionLock As New Object

    Public Sub New()
        MyBase.New("EXC")
    End Sub

    ''' <summary>
    ''' Scans the items in order and returns the first exchange whose trimmed, upper-cased suffix
    ''' equals the trimmed, upper-cased argument, so " ax " finds an exchange with suffix "AX"; with
    ''' no match it returns Nothing. An exchange whose Suffix is Nothing throws
    ''' NullReferenceException on Trim if it is scanned before a match.
    ''' </summary>
    Public Function GetBySuffix(ByVal argSuffix As String) As Exchange
        For Each objExchange As Exchange In Items
            If objExchange.Suffix.Trim.ToUpper.Equals(argSuffix.Trim.ToUpper) Then
                Return objExchange
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Works like GetBySuffix but on Name: the first match by trimmed, case-insensitive comparison
    ''' wins, and Nothing comes back when no exchange matches. Passing a Nothing argument throws
    ''' NullReferenceException once any exchange is checked.
    ''' </summary>
    Public Function GetByName(ByVal argName As String) As Exchange
        For Each objExchange As Exchange In Items
            If objExchange.Name.Trim.ToUpper.Equals(argName.Trim.ToUpper) Then
                Return objExchange
            End If
        Next
        Return Nothing
    End Function

End Class
#End Region
