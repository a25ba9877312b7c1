' Models an asset class, a collection of asset classes and a collection of assets, all working
' against the current entity held in GlobalValues. The class's numeric-text Number drives most
' behaviour: 0 is cash, 1 to 500 is physical and above 500 is financial. The list properties, the
' investor shares and the account numbers derived in AssetClassCollection.Add all branch on that
' range. Asset queries scan the entity's AssetCollection and match each asset's AssetClassNumber
' to Number by string equality, so both must hold the same text. AssetClassCollection.Add fills
' the class's ledger account numbers, and AssetClassCollection.Update later renames those accounts
' after the class name.
Option Explicit On 


''' -----------------------------------------------------------------------------
''' Project	 : ManageInvestWin.Components
''' Class	 : AssetClass
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	This class represents an assets basic information in the ManageInvest application.
''' </summary>
''' <remarks>
'''  The attributes defined in this class:
'''     - Type
'''     - Number
'''     - MinInvestRange
'''     - MaxInvestRange
'''  The AssetClass consists of UserDefine's that you can customize to suit your purposes.
''' </remarks>
<Serializable()> Public Class AssetClass

    Inherits ManageInvestObjectBase
    Implements IComparable

#Region " Variables "

    ''' <summary>
    ''' Stored as text but parsed with CDec by IsPhysical, IsFinancial, IsCash, FinancialBlocks and
    ''' AssetClassCollection.Add, so it must hold numeric text for those to work. It is also
    ''' compared as a string against each asset's AssetClassNumber, so "0505" and "505" would not
    ''' match.
    ''' </summary>
    Private strAssetTypeNumber As String
    Private strGLAccountNumber As String
    Private decMinInvestRange As Decimal
    Private decMaxInvestRange As Decimal
    Private strDescription, strName As String
    Private objUserDefinedList As UserDefinedCollection
    Private blnUndefined As Boolean

    ''' <summary>
    ''' These four account numbers stay Nothing after construction until AssetClassCollection.Add
    ''' derives them from the entity's account references. AssetClassCollection.Update then renames
    ''' the accounts they point to.
    ''' </summary>
    Private strCapGainTaxableAccountNumber As String
    Private strCapGainNonTaxableAccountNumber As String
    Private strIncreaseInMarkValueAssetAcccountNumber As String
    Private strCarriedFwdCapitalLossesAccountNumber As String

    Private objDefaultAssetAllocationTable As AssetAllocationTable
    Private strDefaultExchangeID As String

    '' defines the type of asset
    Private enuType As AssetClassType

    Private ObjTransactionLock As New Object

#End Region

#Region " Properties "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	The name of the asset class.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	The number of the asset class
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Property Number() As String
        Get
            Return strAssetTypeNumber
        End Get
        Set(ByVal Value As String)
            strAssetTypeNumber = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Represents the minimum recommend investment level of this asset class.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Property MinInvestRange() As Decimal
        Get
            Return decMinInvestRange
        End Get
        Set(ByVal Value As Decimal)
            decMinInvestRange = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Represents the miximums recommend investment level of this asset class.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Property MaxInvestRange() As Decimal
        Get
            Return decMaxInvestRange
        End Get
        Set(ByVal Value As Decimal)
            decMaxInvestRange = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	The Description of the asset class.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Property Description() As String
        Get
            Return strDescription
        End Get
        Set(ByVal Value As String)
            strDescription = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	The GL Account Number associated with this AssetClass in main account table.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Property GLAccountNumber() As String
        Get
            Return strGLAccountNumber
        End Get
        Set(ByVal Value As String)
            strGLAccountNumber = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	The collection which contains the list of user define objects
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property UserDefinedCollection() As UserDefinedCollection
        Get
            Return objUserDefinedList
        End Get
        Set(ByVal Value As UserDefinedCollection)
            objUserDefinedList = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Represents the undefined state of the asset class
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property Undefined() As Boolean
        Get
            Return blnUndefined
        End Get
        Set(ByVal Value As Boolean)
            blnUndefined = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Capital Gain Taxable Account Number
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property CapitalGainTaxableAccountNumber() As String
        Get
            Return strCapGainTaxableAccountNumber
        End Get
        Set(ByVal Value As String)
            strCapGainTaxableAccountNumber = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Capital Gain Non Taxable Account Number
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property CapitalGainNonTaxableAccountNumber() As String
        Get
            Return strCapGainNonTaxableAccountNumber
        End Get
        Set(ByVal Value As String)
            strCapGainNonTaxableAccountNumber = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Increase In Market Value Asset True Account Number
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property IncreaseInMarketValueAssetAccountNumber() As String
        Get
            Return strIncreaseInMarkValueAssetAcccountNumber
        End Get
        Set(ByVal Value As String)
            strIncreaseInMarkValueAssetAcccountNumber = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Carried Forward Capital Losses Account Number
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property CarriedFwdCapitalLossesAccountNumber() As String
        Get
            Return strCarriedFwdCapitalLossesAccountNumber
        End Get
        Set(ByVal Value As String)
            strCarriedFwdCapitalLossesAccountNumber = Value
        End Set
    End Property


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Define the default Asset Allocation Table associated with Asset Class.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property DefaultAssetAllocationTable() As AssetAllocationTable
        Get
            Return objDefaultAssetAllocationTable
        End Get
        Set(ByVal Value As AssetAllocationTable)
            objDefaultAssetAllocationTable = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	This property defines the asset class type.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property AssetClassType() As AssetClassType
        Get
            Return enuType
        End Get
        Set(ByVal Value As AssetClassType)
            enuType = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Exchange to use as default when need to select an asset within this class.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property DefaultExchangeID() As String
        Get
            Return strDefaultExchangeID
        End Get
        Set(ByVal Value As String)
            strDefaultExchangeID = Value
        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Support method to add a user define in the collection
    ''' </summary>
    ''' <param name="UserDef"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Sub Add(ByVal UserDef As UserDefined)
        objUserDefinedList.AddUserDefined(UserDef)
    End Sub

#End Region

#Region " New "
    ''' <summary>
    ''' Every field is initialised so a new class is usable at once. Both invest ranges start at
    ''' zero and Description gets a prompt text. Five placeholder user-defined entries are added,
    ''' and the default allocation table copies each unit name from the current entity's table with
    ''' a zero amount. The ledger account numbers are left for AssetClassCollection.Add to set.
    ''' </summary>
    Public Sub New(ByVal argNumber As String, ByVal argName As String, ByVal argUndefined As Boolean, _
        ByVal argGLNumber As String, ByVal argType As AssetClassType)
        MyBase.New("ASC")

        ' Default initialization
        blnUndefined = argUndefined
        strName = argName
        strAssetTypeNumber = argNumber
        enuType = argType
        strGLAccountNumber = argGLNumber
        decMinInvestRange = Decimal.Zero
        decMaxInvestRange = Decimal.Zero
        strDescription = "Define an investment strategy for this asset class here..."
        objUserDefinedList = New UserDefinedCollection
        ' Creates entries named "User Defined 1" through "User Defined 5", each with an empty
        ' value and a False flag. The UserDefinedCollection property and Add can later edit or
        ' extend them.
        For i As Integer = 1 To 5
            objUserDefinedList.AddUserDefined(New UserDefined("User Defined " & i, "", False))
        Next
        DefaultAssetAllocationTable = New AssetAllocationTable
        ' When no entity is loaded, the default allocation table is left empty and the entity's
        ' table is not read.
        If GlobalValues.CurrentEntity Is Nothing = False Then
            For Each objAsset As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Values
                DefaultAssetAllocationTable.Add(New AssetAllocationUnit(objAsset.Name, Decimal.Zero))
            Next
        End If

        ' GetWatchList looks this ID up in the entity's exchange collection to pick the watch
        ' list's default exchange.
        DefaultExchangeID = ""
    End Sub
#End Region

#Region " Implements IComparable "
    ''' <summary>
    ''' Compares the Number strings, not their numeric values, so a sort puts "1000" before "501".
    ''' Passing an object that is not an AssetClass makes the CType throw InvalidCastException.
    ''' </summary>
    Public Function CompareTo(ByVal Obj As Object) As Integer Implements System.IComparable.CompareTo
        Return Me.Number.CompareTo(CType(Obj, AssetClass).Number)
    End Function
#End Region

#Region " ToString "
    ''' <summary>
    ''' Gives display text such as "505 - Shares".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Number & " - " & Name
    End Function
#End Region

#Region "Financial Blocks of Assets"

    ''' <summary>
    ''' This property returns a list of current Financial Blocks of this class
    ''' </summary>
    ''' <param name="argDate">date as of which we want the Financial Blocks</param>
    Default Public ReadOnly Property FinancialBlocks(ByVal argDate As Date) As ArrayList
        Get
            Dim alReturn As New ArrayList
            Dim alCodes As ArrayList
            ' Cash (0) and physical (1 to 500) classes have no financial blocks, so the empty list
            ' is returned at once. A Number that CDec cannot parse throws here.
            If CDec(Me.Number) < 501 Then Return alReturn
            alCodes = New ArrayList
            ' Collects each distinct code of this class that is held above zero on argDate.
            ' Several assets sharing one code therefore yield a single block.
            For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' A code is chosen only if its holding at argDate is above zero.
                If TypeOf objAsset Is FinancialBase AndAlso objAsset.AssetClassNumber.Equals(Me.Number) AndAlso _
                    DirectCast(objAsset, FinancialBase)(argDate) > Decimal.Zero Then
                    If Not alCodes.Contains(CType(objAsset, FinancialBase).Code) Then alCodes.Add(CType(objAsset, FinancialBase).Code)
                End If
            Next
            ' Sorting the codes first makes the blocks come out in code order; for example, codes
            ' met as "XYZ" then "ABC" give the ABC block first.
            alCodes.Sort()
            For Each strcode As String In alCodes
                ' Each block starts with an empty list and carries this class's name and number.
                ' Gather fills it for the same date before it is returned.
                Dim obj As FinancialBlock = New FinancialBlock(New ArrayList, strcode, Me.Name, Me.Number, argDate)
                obj.Gather(argDate)
                alReturn.Add(obj)
            Next

            Return alReturn
        End Get
    End Property

#End Region


    ''' <summary>
    ''' This property returns a list of current asset codes for this class
    ''' </summary>
    Public ReadOnly Property AssetCodes() As ArrayList
        Get
            Dim alResult As New ArrayList
            ' Unlike Codes, this lists every code recorded in the class whether or not it is still
            ' held, sorted and without duplicates. Cash and physical classes give an empty list.
            If IsCash OrElse IsPhysical Then Return alResult
            For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' The duplicate test runs before the class test, so a code already added is
                ' skipped even when it comes from another asset.
                If TypeOf objAsset Is FinancialBase AndAlso Not alResult.Contains(DirectCast(objAsset, FinancialBase).Code) Then
                    If objAsset.AssetClassNumber.Equals(Me.Number) Then
                        alResult.Add(DirectCast(objAsset, FinancialBase).Code)
                    End If
                End If
            Next
            alResult.Sort()
            Return alResult
        End Get
    End Property

    ''' <summary>
    ''' This property returns a list of asset codes for this class
    ''' IMPORTANT: This function cannot be used with PhysicalAsset
    ''' </summary>
    Public ReadOnly Property Codes() As ArrayList
        Get
            Dim alResult As New ArrayList
            ' Only physical classes are excluded here, so a cash class (0) still scans the assets.
            ' The result holds codes with a holding above zero today, in the order first met and
            ' unsorted.
            If IsPhysical Then Return alResult
            For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                If TypeOf objAsset Is FinancialBase AndAlso objAsset.AssetClassNumber.Equals(Me.Number) AndAlso _
                    CType(objAsset, FinancialBase)(Today) > Decimal.Zero Then
                    If Not alResult.Contains(CType(objAsset, FinancialBase).Code) Then
                        alResult.Add(CType(objAsset, FinancialBase).Code)
                    End If
                End If
            Next
            Return alResult
        End Get
    End Property

    Public ReadOnly Property IsPhysical() As Boolean
        Get
            ' For example, "120" is physical, "505" is financial and "0" is cash. A negative
            ' Number makes all three of these properties False.
            Return CDec(Me.Number) > 0 AndAlso CDec(Me.Number) < 501
        End Get
    End Property

    Public ReadOnly Property IsFinancial() As Boolean
        Get
            Return CDec(Me.Number) > 500
        End Get
    End Property

    Public ReadOnly Property IsCash() As Boolean
        Get
            Return CDec(Me.Number) = 0
        End Get
    End Property

#Region "Investor shares"

    ''' <summary>
    ''' The investor's share of this class's units on argDate, in percent (a physical asset counts
    ''' as one unit).
    ''' </summary>
    Public Function InvestorOwnership(ByVal argInvestorID As String, ByVal argInvestorIDtoSplit As Hashtable, ByVal argDate As Date) As Decimal
        ' "Ownership" turns the investor's units into a percent of all units in the class. Cost
        ' and Market return the investor's amounts as they are.
        Return InvestorShare(ClassAssets, argInvestorID, argInvestorIDtoSplit, argDate, "Ownership")
    End Function

    ''' <summary>
    ''' The investor's part of the cost of this class's assets on argDate.
    ''' </summary>
    Public Function InvestorCost(ByVal argInvestorID As String, ByVal argInvestorIDtoSplit As Hashtable, ByVal argDate As Date) As Decimal
        Return InvestorShare(ClassAssets, argInvestorID, argInvestorIDtoSplit, argDate, "Cost")
    End Function

    ''' <summary>
    ''' The investor's part of the market value of this class's assets on argDate.
    ''' </summary>
    Public Function InvestorMarket(ByVal argInvestorID As String, ByVal argInvestorIDtoSplit As Hashtable, ByVal argDate As Date) As Decimal
        Return InvestorShare(ClassAssets, argInvestorID, argInvestorIDtoSplit, argDate, "Market")
    End Function

    Private ReadOnly Property ClassAssets() As ArrayList
        Get
            ' Includes every asset of this class except Cash objects, held or not. An asset with
            ' no units on the date adds zero to each sum in InvestorShare.
            Dim alResult As New ArrayList
            For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                If objAsset.AssetClassNumber.Equals(Me.Number) AndAlso Not TypeOf objAsset Is Cash Then alResult.Add(objAsset)
            Next
            Return alResult
        End Get
    End Property

    ''' <summary>
    ''' Each asset is split by its own ownership table when that has entries, otherwise by
    ''' argInvestorIDtoSplit (investor ID to percent), as the investor holding report does.
    ''' argMeasure is "Ownership" (percent of the units), "Cost" or "Market".
    ''' </summary>
    Friend Shared Function InvestorShare(ByVal argAssets As ArrayList, ByVal argInvestorID As String, ByVal argInvestorIDtoSplit As Hashtable, ByVal argDate As Date, ByVal argMeasure As String) As Decimal
        ' Sums each asset's amount for the chosen measure into decTotal and the investor's
        ' percentage of it into decInvestor. Only Ownership turns the result into a percent. For
        ' example, a financial asset with 100 units, 50% owned through its own table, plus a
        ' physical asset split 20% gives a total of 101 and an investor part of 50 + 0.2 = 50.2.
        Dim decTotal As Decimal = 0
        Dim decInvestor As Decimal = 0
        For Each objAsset As Asset In argAssets
            Dim decPercentage As Decimal
            ' An asset's own ownership table takes precedence whenever it has at least one entry.
            ' Otherwise the split table is used.
            If Not objAsset.OwnershipTable Is Nothing AndAlso objAsset.OwnershipTable.Keys.Count >= 1 Then
                decPercentage = objAsset.GetOwnershipPercentage(argInvestorID)
            Else
                ' The Hashtable returns Nothing for an investor ID it lacks, and CDec(Nothing) is
                ' 0, so that investor gets no share of this asset.
                decPercentage = CDec(argInvestorIDtoSplit(argInvestorID))
            End If
            Dim decAmount As Decimal
            If TypeOf objAsset Is FinancialBase Then
                Dim objFinancial As FinancialBase = CType(objAsset, FinancialBase)
                Select Case argMeasure
                    ' Cost multiplies the per-unit cost base by the units owned on argDate. Market
                    ' uses the unit value on argDate times the same units.
                    Case "Cost" : decAmount = objFinancial.CostBasePerUnit * objFinancial.NumberOfUnitsOwned(argDate)
                    Case "Market" : decAmount = objFinancial.GetValueOn(argDate).NewValue * objFinancial.NumberOfUnitsOwned(argDate)
                    Case Else : decAmount = objFinancial.NumberOfUnitsOwned(argDate)
                End Select
            Else
                ' Every asset that is not a FinancialBase is treated as a PhysicalAsset. This is
                ' why ClassAssets leaves out Cash objects.
                Dim objPhysical As PhysicalAsset = CType(objAsset, PhysicalAsset)
                Select Case argMeasure
                    Case "Cost" : decAmount = objPhysical.CostBase(argDate)
                    Case "Market" : decAmount = objPhysical.ValueAsAt(argDate)
                    ' A physical asset counts as one unit in the Ownership measure, so it weighs
                    ' the same as a single financial unit.
                    Case Else : decAmount = 1
                End Select
            End If
            decTotal += decAmount
            decInvestor += decAmount * decPercentage / 100
        Next
        ' Cost and Market return the investor's summed amount. A measure string that is none of
        ' the three falls into the units branch and, not being "Ownership", returns the investor's
        ' raw units.
        If Not argMeasure.Equals("Ownership") Then Return decInvestor
        ' Avoids dividing by zero when the class holds no units on argDate.
        If decTotal = 0 Then Return 0
        ' Continuing the example above, 50.2 / 101 * 100 gives about 49.70 percent.
        Return decInvestor / decTotal * 100
    End Function

#End Region

    ''' <summary>
    ''' The portfolio watch list of this class: the codes held today, each on its asset's exchange.
    ''' </summary>
    Public Function GetWatchList() As WatchList
        ' Ampersands in the class name are doubled, so "R&D" becomes "R&&D" in the title; Windows
        ' Forms text shows "&&" as a single "&".
        Dim objWatchList As New WatchList("My " & Me.Number & " - " & Me.Name.Replace("&", "&&") & " Watchlist")
        objWatchList.IsPortfolioWatchList = True
        objWatchList.WatchlistAssetClass = Me
        objWatchList.DefaultExchange = CType(GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(Me.DefaultExchangeID), Exchange)
        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            ' Only financial assets of this class with a holding above zero today are listed.
            If TypeOf objAsset Is FinancialBase AndAlso objAsset.AssetClassNumber.Equals(Me.Number) AndAlso CType(objAsset, FinancialBase)(Today) > Decimal.Zero Then
                Dim objFinancial As FinancialBase = CType(objAsset, FinancialBase)
                Dim objExchange As Exchange = CType(GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(objFinancial.ExchangeID), Exchange)
                ' An asset whose own exchange ID is not found falls back to the class's default
                ' exchange.
                If objExchange Is Nothing Then objExchange = objWatchList.DefaultExchange
                ' The duplicate test keys on code plus exchange suffix, so one code on two
                ' exchanges gives two items. When no exchange is found at all, OrElse skips the
                ' Suffix read and adds the item without checking for duplicates.
                If objExchange Is Nothing OrElse Not objWatchList.IsCodeInWatchlist(objFinancial.Code & objExchange.Suffix) Then objWatchList.AddItem(New WatchListItem(objFinancial.Code, objExchange))
            End If
        Next
        Return objWatchList
    End Function

End Class

''' -----------------------------------------------------------------------------
''' Project	 : ManageInvest
''' Class	 : AssetClassCollection
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	A collection of AssetClass objects
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
<Serializable()> Public Class AssetClassCollection

    Inherits ManageInvestCollectionBase

    Private ObjTransactionLock As New Object

#Region "  New "

    Public Sub New()
        MyBase.New("ASC")
    End Sub

#End Region

#Region " Special overrides "

    Public Overrides Function Add(ByVal argItem As ManageInvestObjectBase) As ManageInvestObjectBase
        Dim objResult As AssetClass
        ' The base Add runs first. The account numbers below are then set on the object that the
        ' base returns.
        objResult = DirectCast(MyBase.Add(argItem), AssetClass)
        ' Repeats the IsPhysical range test: 1 to 500 is physical, while 0 and anything above 500
        ' are treated as non-physical here.
        Dim blnIsPhysical As Boolean = CDec(objResult.Number) < 501 AndAlso CDec(objResult.Number) > 0
        ' Each account reference value is a base account number, and this class's number is added
        ' to it. For example, a "-PIMV" base of 1500 with class "120" gives "1620". A "-FIMV" base
        ' of 2000 with class "505" gives 2000 + 5 = "2005". A "-CGT" base of 3000 with class "505"
        ' gives "3505".
        For Each strRefId As String In GlobalValues.CurrentEntity.AccountReferences.Keys
            Dim Success As Boolean = True
            If strRefId.IndexOf("-PIMV") <> -1 AndAlso blnIsPhysical Then
                objResult.IncreaseInMarketValueAssetAccountNumber = (CType(GlobalValues.CurrentEntity.AccountReferences(strRefId), Decimal) + CType(objResult.Number, Decimal)).ToString

            ElseIf strRefId.IndexOf("-FIMV") <> -1 AndAlso Not blnIsPhysical Then
                objResult.IncreaseInMarketValueAssetAccountNumber = Decimal.Add(CType(GlobalValues.CurrentEntity.AccountReferences(strRefId), Decimal), CType(objResult.Number, Decimal) - 500).ToString

            ElseIf Success = (strRefId.IndexOf("-CGT") <> -1) Then
                objResult.CapitalGainTaxableAccountNumber = Decimal.Add(CType(GlobalValues.CurrentEntity.AccountReferences(strRefId), Decimal), CType(objResult.Number, Decimal)).ToString

            ElseIf Success = (strRefId.IndexOf("-CGNT") <> -1) Then
                objResult.CapitalGainNonTaxableAccountNumber = Decimal.Add(CType(GlobalValues.CurrentEntity.AccountReferences(strRefId), Decimal), CType(objResult.Number, Decimal)).ToString

            ElseIf Success = (strRefId.IndexOf("-CFCL") <> -1) Then
                objResult.CarriedFwdCapitalLossesAccountNumber = Decimal.Add(CType(GlobalValues.CurrentEntity.AccountReferences(strRefId), Decimal), CType(objResult.Number, Decimal)).ToString

            End If

        Next
        Return objResult
    End Function

    ''' <summary>
    ''' Saves the class without renaming its linked ledger accounts, unlike Update.
    ''' </summary>
    Public Function UpdateAllocation(ByVal argItem As ManageInvestObjectBase) As Boolean
        Return MyBase.Update(argItem)

    End Function

    Public Overrides Function Update(ByVal argItem As ManageInvestObjectBase) As Boolean
        ' The base update runs first. The linked accounts below are renamed whether it returned
        ' True or False.
        Dim blnResult As Boolean = MyBase.Update(argItem)

        Dim objAssetClass As AssetClass = CType(argItem, AssetClass)
        Dim alAccounts As New ArrayList
        alAccounts.Add(objAssetClass.CapitalGainNonTaxableAccountNumber)
        alAccounts.Add(objAssetClass.CapitalGainTaxableAccountNumber)
        alAccounts.Add(objAssetClass.CarriedFwdCapitalLossesAccountNumber)
        alAccounts.Add(objAssetClass.IncreaseInMarketValueAssetAccountNumber)
        ' Only account numbers that resolve to an existing account are renamed. Each becomes
        ' "<parent account name> - <class name>"; for example, a parent "Capital Gains" and class
        ' "Shares" give "Capital Gains - Shares".
        For Each number As String In alAccounts
            Dim objAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(number)

            If objAccount Is Nothing = False Then
                Dim parentAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objAccount.ParentNumber)
                objAccount.Name = parentAccount.Name & " - " & objAssetClass.Name
                GlobalValues.CurrentEntity.AccountCollection.Update(objAccount)
            End If

        Next
        Return blnResult
    End Function

#End Region

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Return an AssetClass from its 3-number code
    ''' </summary>
    ''' <param name="argNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Function GetByTypeNumber(ByVal argNumber As String) As AssetClass
        ' A linear search that returns the first class whose Number equals argNumber as a string,
        ' or Nothing when none does.
        For Each objAssetClass As AssetClass In Me.Items
            If objAssetClass.Number = argNumber Then Return objAssetClass
        Next
        Return Nothing
    End Function

End Class

''' -----------------------------------------------------------------------------
''' Project	 : ManageInvestWin.Components
''' Class	 : AssetCollection
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	Represents a collection of Asset object
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
<Serializable()> Public Class AssetCollection

    Inherits ManageInvestCollectionBase

    Private ObjTransactionLock As New Object

#Region " Constructor "

    Public Sub New()
        MyBase.New("AST", 5)
    End Sub

#End Region

#Region " Overides Add "

    Public Overrides Function Add(ByVal Itm As ManageInvestObjectBase) As ManageInvestObjectBase

        Return MyBase.Add(Itm)
    End Function
#End Region

#Region "  GetCurrentAssetByClassNumber  "
    Public Function GetCurrentAssetByClassNumber(ByVal argClassNumber As String) As ArrayList
        Dim alReturn As New ArrayList
        ' "Current" means a financial asset with a holding above zero today, or a physical asset
        ' not yet sold. An asset of any other type is never returned.
        For Each objAsset As Asset In Me.Items
            If objAsset.AssetClassNumber.Equals(argClassNumber) Then
                If TypeOf objAsset Is FinancialBase Then
                    If DirectCast(objAsset, FinancialBase)(Today) > Decimal.Zero Then alReturn.Add(objAsset)
                ElseIf TypeOf objAsset Is PhysicalAsset Then
                    ' A SaleDate equal to Nothing is the default Date, meaning no sale is
                    ' recorded. An asset whose sale date is today is already excluded, because
                    ' SaleDate > Today is False.
                    If (CType(objAsset, PhysicalAsset).SaleDate = Nothing) _
                    Or (CType(objAsset, PhysicalAsset).SaleDate > Today) Then
                        alReturn.Add(objAsset)
                    End If
                End If
            End If
        Next
        Return alReturn
    End Function
#End Region

#Region "  GetAllAssetByClassNumber  "
    Public Function GetAllAssetByClassNumber(ByVal argClassNumber As String) As ArrayList
        Dim alReturn As New ArrayList
        ' Returns every asset of the class, including sold assets and assets with no current
        ' holding.
        For Each objAsset As Asset In Me.Items
            If objAsset.AssetClassNumber.Equals(argClassNumber) Then alReturn.Add(objAsset)
        Next
        Return alReturn
    End Function
#End Region

#Region " ID Comparer ( PhysicalAsset & Assets ) "
    Public Class IDComparer
        Implements IComparer
        ''' <summary>
        ''' Physical assets compare by ShortName and every other object by its ToString text.
        ''' String.CompareTo uses culture-sensitive ordering, and a Nothing argument throws at
        ''' ToString.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim strX As String
            Dim strY As String
            If TypeOf x Is PhysicalAsset Then
                strX = CType(x, PhysicalAsset).ShortName
            Else
                strX = x.ToString
            End If
            If TypeOf y Is PhysicalAsset Then
                strY = CType(y, PhysicalAsset).ShortName
            Else
                strY = y.ToString
            End If
            Return strX.CompareTo(strY)
        End Function
    End Class

#End Region

End Class
