''' <summary>
''' Holds one scrip-for-scrip swap line, pairing the asset given up (the "from" side) with the asset
''' received (the "to" side), and shows it through its own labels and date controls. The constructor
''' copies a ScripForScripRecordInnerLine into the properties, UpdateLine pushes those values into
''' the controls, and a change in the "to" date control flows back into ToDateOfPurchase. Setting
''' ToAssetCode or ToDateOfPurchase rebuilds the "to" display text, so both must be set before that
''' text is relied on. CreateNewAsset then turns the "to" side into a new FinancialStandard modelled
''' on the existing asset.
''' </summary>
Public Class ScripForScripLine

    'This class is used to store one line in the data grid view of (ScripForScripInnerRecord DictionaryEntry)
    'These variables are for the "Scrip for scrip from" grid
    Private strFromAssetID As String
    Private strFromAssetDisplay As String
    Private dteFromDateOfPurchase As Date
    Private decFromNumberOfUnits As Decimal
    Private decFromCostBasePerUnit As Decimal

    'These variables are for the "Scrip for scrip to" grid
    Private strToAssetClassNumber As String
    ''' <summary>
    ''' Derived text: it is rebuilt from ToAssetCode and ToDateOfPurchase whenever either is set, so
    ''' a value assigned directly lasts only until the next such set.
    ''' </summary>
    Private strToAssetDisplay As String
    Private strToAssetCode As String
    Private strToAssetShortName As String
    Private strToAssetName As String
    Private dteToDateOfPurchase As Date
    Private decToNumberOfUnits As Decimal
    Private decToCostBasePerUnit As Decimal
    ''' <summary>
    ''' Stored and copied from the inner line, but neither UpdateLine nor CreateNewAsset reads it.
    ''' </summary>
    Private decRatioOfSwap As Decimal

    Public Property FromAssetID() As String
        Get
            Return strFromAssetID
        End Get
        Set(ByVal Value As String)
            strFromAssetID = Value
        End Set
    End Property
    Public Property FromAssetDisplay() As String
        Get
            Return strFromAssetDisplay
        End Get
        Set(ByVal Value As String)
            strFromAssetDisplay = Value
        End Set
    End Property
    Public Property FromDateOfPurchase() As Date
        Get
            Return dteFromDateOfPurchase
        End Get
        Set(ByVal Value As Date)
            dteFromDateOfPurchase = Value
        End Set
    End Property
    Public Property FromNumberOfUnits() As Decimal
        Get
            Return decFromNumberOfUnits
        End Get
        Set(ByVal Value As Decimal)
            decFromNumberOfUnits = Value
        End Set
    End Property
    Public Property FromCostBasePerUnit() As Decimal
        Get
            Return decFromCostBasePerUnit
        End Get
        Set(ByVal Value As Decimal)
            decFromCostBasePerUnit = Value
        End Set
    End Property
    Public Property ToAssetClassNumber() As String
        Get
            Return strToAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strToAssetClassNumber = Value
        End Set
    End Property
    Public Property ToAssetDisplay() As String
        Get
            Return strToAssetDisplay
        End Get
        Set(ByVal Value As String)
            strToAssetDisplay = Value
        End Set
    End Property
    Public Property ToAssetCode() As String
        Get
            Return strToAssetCode
        End Get
        Set(ByVal Value As String)
            strToAssetCode = Value
            ' Keeps the display text and label in step with the code, using whatever date
            ' ToDateOfPurchase holds at that moment.
            UpdateDisplayLabel()
        End Set
    End Property
    Public Property ToAssetName() As String
        Get
            Return strToAssetName
        End Get
        Set(ByVal Value As String)
            strToAssetName = Value
        End Set
    End Property
    Public Property ToAssetShortName() As String
        Get
            Return strToAssetShortName
        End Get
        Set(ByVal Value As String)
            strToAssetShortName = Value
        End Set
    End Property
    Public Property ToDateOfPurchase() As Date
        Get
            Return dteToDateOfPurchase
        End Get
        Set(ByVal Value As Date)
            dteToDateOfPurchase = Value
            UpdateDisplayLabel()
        End Set
    End Property
    Public Property ToNumberOfUnits() As Decimal
        Get
            Return decToNumberOfUnits
        End Get
        Set(ByVal Value As Decimal)
            decToNumberOfUnits = Value
        End Set
    End Property
    Public Property ToCostBasePerUnit() As Decimal
        Get
            Return decToCostBasePerUnit
        End Get
        Set(ByVal Value As Decimal)
            decToCostBasePerUnit = Value
        End Set
    End Property
    Public Property RatioOfSwap() As Decimal
        Get
            Return decRatioOfSwap
        End Get
        Set(ByVal Value As Decimal)
            decRatioOfSwap = Value
        End Set
    End Property
    ''' <summary>
    ''' Copies stored values into the controls one way only; cost bases and ratio of swap are not
    ''' pushed by this method.
    ''' </summary>
    Public Sub UpdateLine()
        lblFrom.Text = FromAssetDisplay
        dclFromDateOfPurchase.DateValue = FromDateOfPurchase
        ' Reads the backing field rather than the property; both give the same value, converted
        ' implicitly from Decimal to text.
        dtxFromNumberOfUnits.Text = decFromNumberOfUnits
        lblTo.Text = ToAssetDisplay
        dclToDateOfPurchase.DateValue = ToDateOfPurchase
        dtxToNumberOfUnits.Text = ToNumberOfUnits
    End Sub
    ''' <summary>
    ''' Runs when the user changes the "to" date; the property setter refreshes the label, so the
    ''' display follows the new date.
    ''' </summary>
    Private Sub dclToDateOfPurchase_DateChanged(ByVal dteDateValue As Date) Handles dclToDateOfPurchase.DateChanged
        ToDateOfPurchase = dclToDateOfPurchase.DateValue
        UpdateDisplayLabel()
    End Sub
    Private Sub UpdateDisplayLabel()
        ' Uses the short date pattern ("d") of the current entity's culture, so code "ABC" bought
        ' on 5 March 2008 under a day-first culture gives "ABC on 5/03/2008".
        ToAssetDisplay = ToAssetCode & " on " & ToDateOfPurchase.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        lblTo.Text = ToAssetDisplay
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The "to" class number comes from argToAssetClassNumber rather than from argLine.
    ''' </summary>
    Public Sub New(ByVal argLine As ScripForScripRecordInnerLine, ByVal argToAssetClassNumber As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        With argLine
            'Asset information
            Me.FromAssetID = .FromAssetID
            Me.FromAssetDisplay = .FromAssetDisplay
            Me.FromDateOfPurchase = .FromDateOfPurchase
            Me.FromNumberOfUnits = .FromNumberOfUnits
            Me.FromCostBasePerUnit = .FromCostBasePerUnit
            'Asset Information
            Me.ToAssetClassNumber = argToAssetClassNumber
            ' This value does not last: setting ToAssetCode rebuilds the display with the
            ' still-default date, then setting ToDateOfPurchase rebuilds it with the real date, so
            ' the final text is code plus date.
            Me.ToAssetDisplay = .ToAssetDisplay
            Me.ToAssetCode = .ToAssetCode
            Me.ToDateOfPurchase = .ToDateOfPurchase
            Me.ToNumberOfUnits = .ToNumberOfUnits
            Me.ToCostBasePerUnit = .ToCostBasePerUnit
            'Ratio of swap
            Me.RatioOfSwap = .RatioOfSwap
        End With
    End Sub
    ''' <summary>
    ''' Builds a new asset from the "to" side, taking exchange, listing, sector code, allocation,
    ''' user-defined and ownership details from argExistingAsset.
    ''' </summary>
    Public Function CreateNewAsset(ByVal argExistingAsset As FinancialStandard) As FinancialStandard
        Dim strKey As Object
        Dim objAssetAllocation As AssetAllocationUnit

        Dim objNewAsset As FinancialStandard
        ' Constructed with the existing asset's class number, then switched to ToAssetClassNumber
        ' on the next line.
        objNewAsset = New FinancialStandard(argExistingAsset.AssetClassNumber, True)
        'Update the class number of the new asset
        objNewAsset.AssetClassNumber = ToAssetClassNumber
        objNewAsset.ExchangeID = argExistingAsset.ExchangeID 'carry across the exchange code
        objNewAsset.Listed = argExistingAsset.Listed 'carry across whether listed
        '20070828
        objNewAsset.GICSCode = argExistingAsset.GICSCode

        objNewAsset.PurchaseType = FinancialStandardPurchaseType.NewPurchase
        objNewAsset.Code = ToAssetCode
        objNewAsset.Name = ToAssetName
        objNewAsset.ShortName = ToAssetShortName
        objNewAsset.PurchaseDate = ToDateOfPurchase

        'Carry across the other details from existing asset.
        objNewAsset.AssetAllocationTable.Clear()
        For Each objAssetAllocation In argExistingAsset.AssetAllocationTable.SortedList
            objNewAsset.AssetAllocationTable.Add(objAssetAllocation)
        Next
        ' Cost per unit and cost base per unit both take ToCostBasePerUnit, and tax and brokerage
        ' are zeroed, so 1,000 units at 2.50 carry a base of 2.50 each with nothing added.
        objNewAsset.CostPerUnit = ToCostBasePerUnit
        objNewAsset.NumberOfUnitsPurchased = ToNumberOfUnits
        objNewAsset.TaxIDOnPurchaseAmount = ""
        objNewAsset.TaxPaidOnPurchaseAmount = 0
        objNewAsset.BrokerageFee = 0
        objNewAsset.TaxIDOnBrokerage = ""
        objNewAsset.TaxAmountPaidOnBrokerage = 0
        objNewAsset.CostBasePerUnit = ToCostBasePerUnit

        ' Records one holding entry: ToNumberOfUnits held from ToDateOfPurchase.
        objNewAsset.OwnershipRecord.Add(objNewAsset.PurchaseDate, objNewAsset.NumberOfUnitsPurchased)
        '20080122
        For Each strKey In argExistingAsset.UserDefinedTable.Keys
            ' Removing before adding means a key already present on the new asset takes the
            ' existing asset's value rather than being added a second time.
            objNewAsset.UserDefinedTable.Remove(strKey)
            objNewAsset.UserDefinedTable.Add(strKey, argExistingAsset.UserDefinedTable(strKey))
        Next
        ' A fresh Hashtable starts empty, so each Add meets no duplicate key; entries are copied
        ' key by key from the existing asset.
        objNewAsset.OwnershipTable = New Hashtable
        For Each strKey In argExistingAsset.OwnershipTable.Keys
            objNewAsset.OwnershipTable.Add(strKey, argExistingAsset.OwnershipTable(strKey))
        Next
        ' Broker, fund manager and advisor links are cleared rather than carried across.
        objNewAsset.BrokerID = "" ' 20071130
        objNewAsset.FundManagerID = ""
        objNewAsset.AdvisorID = ""

        Return objNewAsset

    End Function

End Class
