<Serializable()> Public Class Dividend
    Inherits ManageInvestObjectBase

    ''' <summary>
    ''' Collections start empty, so all totals start at zero; the entry starts unreversed with cost
    ''' base reductions not processed.
    ''' </summary>
    Sub new(ByVal argDate As Date, ByVal argDividendDistributionType As DividendDistributionType, argAssetClassNumber As String, ByVal argAssetCode As String, ByVal ArgIsReinvestment As Boolean, argDetailsLater As Boolean, argDetailsLaterAmount As Decimal, argDetailsLaterAccountNumber As String, _
                   argAssetAccountNumber As String)
        MyBase.New("DVD")
        dteDividendDate = argDate
        Me.DividendDistributionType = argDividendDistributionType
        ComponentLines = New ArrayList
        TaxCreditLines = New ArrayList
        AssetIDs = New ArrayList
        blnCostBaseReductionsProcessed = False
        Me.AssetClassNumber = argAssetClassNumber
        Me.AssetCode = argAssetCode
        blnIsReversed = False
        TaxDeferredIncomeCollection = New ArrayList
        IsReinvestment = ArgIsReinvestment
        DetailsLater = argDetailsLater
        DetailsLaterAmount = argDetailsLaterAmount
        DetailsLaterAccountNumber = argDetailsLaterAccountNumber
        AssetAccountNumber = argAssetAccountNumber
    End Sub

    Private BlnIsReinvestment As Boolean

    Public Property IsReinvestment As Boolean
        Get
            Return BlnIsReinvestment
        End Get
        Set(value As Boolean)
            BlnIsReinvestment = value
        End Set
    End Property

    Private dteDividendDate As Date
    Private enuDividendDistributionType As DividendDistributionType
    Private strAssetClassNumber As String
    Private blnIsReversed As Boolean
    Private blnDetailsLater As Boolean
    Private decDetailsLaterAmount As Decimal
    Private strDetailsLaterAccountNumber As String
    Private strAssetAccountNumber As String

    ''' <summary>
    ''' The Asset Code of the Asset for which the dividend is issued
    ''' This has been added ux present cases where the associated financial instrument has not
    ''' been previously created. Should be used in preference to the AssetIDs collection.
    ''' </summary>
    ''' <remarks></remarks>
    Private strAssetCode As String

    ''' <summary>
    ''' Retained for backward compatibility. Essentially redundant. A dividend entry only applies to 
    ''' the one Asset, nominated by the strAssetCode property.
    ''' </summary>
    ''' <remarks></remarks>
    Private colAssetIDs As ArrayList

    ''' <summary>
    ''' Each line of the dividend entry is represented by a distinct instance of the ComponentLine 
    ''' ArrayList ('colComponentLines')
    ''' </summary>
    ''' <remarks></remarks>
    Private colComponentLines As ArrayList
    ''' <summary>
    ''' Tax credit lines are those claims to tax refunds / offsets that are required to offset
    ''' tax liabilities arising as a result of the issue of the Dividend. The sum of the amounts 
    ''' in the Tax Credit Lines should stass the sum of the Component line amounts. The Dividend
    ''' transaction will credit the Income Clearing account with the Dividend amount (e.g. $1000)
    ''' and credit the Tax Offset accounts defined by the tax credit line with the amounts given 
    ''' in the tax credit lines and debit the tax liability Account (Tax Withheld). This
    ''' will leave the balance of the Tax Liability Account being the difference between the 
    ''' tax credit lines and the cash paid.
    ''' </summary>
    ''' <remarks></remarks>
    Private colTaxCreditLines As ArrayList
    Private blnCostBaseReductionsProcessed As Boolean
    Private colTaxDeferredIncomeCollection As ArrayList

    Public Property [Date]() As Date
        Get
            Return dteDividendDate
        End Get
        Set(ByVal value As Date)
            dteDividendDate = value
        End Set
    End Property

    Public Property DividendDistributionType() As DividendDistributionType
        Get
            Return enuDividendDistributionType
        End Get
        Set(ByVal value As DividendDistributionType)
            enuDividendDistributionType = value
        End Set
    End Property

    Public Property AssetClassNumber() As String
        Get
            AssetClassNumber = strAssetClassNumber
        End Get
        Set(ByVal value As String)
            strAssetClassNumber = value
        End Set
    End Property

    Public Property IsReversed As Boolean
        Get
            Return blnIsReversed
        End Get
        Set(value As Boolean)
            blnIsReversed = value
        End Set
    End Property

    Public Property DetailsLater As Boolean
        Get
            Return blnDetailsLater
        End Get
        Set(value As Boolean)
            blnDetailsLater = value
        End Set
    End Property

    Public Property DetailsLaterAmount As Decimal
        Get
            Return decDetailsLaterAmount
        End Get
        Set(value As Decimal)
            decDetailsLaterAmount = value
        End Set
    End Property

    Public Property DetailsLaterAccountNumber As String
        Get
            Return strDetailsLaterAccountNumber
        End Get
        Set(value As String)
            strDetailsLaterAccountNumber = value
        End Set
    End Property

    Public Property AssetAccountNumber As String
        Get
            Return strAssetAccountNumber
        End Get
        Set(value As String)
            strAssetAccountNumber = value
        End Set
    End Property

    Public Property AssetCode As String
        Get
            Return strAssetCode
        End Get
        Set(ByVal value As String)
            strAssetCode = value
        End Set
    End Property

    Public Property AssetIDs() As ArrayList
        Get
            AssetIDs = colAssetIDs
        End Get
        Set(ByVal value As ArrayList)
            colAssetIDs = value
        End Set
    End Property
    Public Property ComponentLines() As ArrayList
        Get
            ComponentLines = colComponentLines
        End Get
        Set(ByVal value As ArrayList)
            colComponentLines = value
        End Set
    End Property
    Public Property TaxCreditLines() As ArrayList
        Get
            TaxCreditLines = colTaxCreditLines
        End Get
        Set(ByVal value As ArrayList)
            colTaxCreditLines = value
        End Set
    End Property
    Public ReadOnly Property CostBaseReductionsProcessed() As Boolean
        Get
            CostBaseReductionsProcessed = blnCostBaseReductionsProcessed
        End Get
    End Property
    ''' <summary>
    ''' True when any component line is tax deferred; false for an empty list.
    ''' </summary>
    ReadOnly Property ContainsDeferredTax() As Boolean
        Get
            For Each objLine As ComponentLine In ComponentLines
                If objLine.TaxDeferred Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property
    Public Property TaxDeferredIncomeCollection As ArrayList
        Get
            Return colTaxDeferredIncomeCollection
        End Get
        Set(value As ArrayList)
            colTaxDeferredIncomeCollection = value
        End Set
    End Property
    Readonly Property TotalComponents() As Decimal
        Get
            Dim decTotal As Decimal

            For Each objLine As ComponentLine In Me.ComponentLines
                decTotal += objLine.Amount
            Next
            Return decTotal
        End Get
    End Property
    Readonly Property TotalTaxCredits() As Decimal
        Get
            Dim decTotal As Decimal

            For Each objLine As TaxCreditLine In Me.TaxCreditLines
                decTotal += objLine.Amount
            Next
            Return decTotal
        End Get
    End Property
    ''' <summary>
    ''' Component lines plus tax credit lines, e.g. components 700 and credits 300 give 1000.
    ''' </summary>
    ReadOnly Property TotalIncome() As Decimal
        Get
            TotalIncome = TotalComponents + TotalTaxCredits
        End Get
    End Property
    ''' <summary>
    ''' Lowers the cost base per unit of each asset in AssetIDs once for each tax-deferred component
    ''' line. Each change is recorded so ReverseCostBaseReductions can restore it.
    ''' </summary>
    Public Sub ProcessCostBaseReductions()

        ' At this point in time the tax deferred income exists in two
        ' forms.

        ' Firstly - it exists as the tax deferred component of the dividend amount
        ' In some cases” the tax deferred component is expressed in terms of the dollar amounts
        ' attributable to each unit in each parcel.
        ' In other cases”. the tax deferred amount is introduced as a total number of dollars
        ' which then have to be allocated to the particular parcels entitled to receive the
        ' distribution.

        ' Secondly - it also exists as an allocation to the cost base of the investor.
        ' (which has the effect of reducing it by the relevant amount of tax deferred income).

        ' Assume, for argument's sake, that a parcel of one unit in a fund is acquired at the beginning of
        ' the tax year for 10 dollars, consisting entirely of prime asset capital. If no income is
        ' distributed at all during the course of that year this situation can still exist at season”s end!

        Dim decDividendAmount As Decimal
        Dim decTotalCostBase As Decimal
        Dim decCostBasePercentage As Decimal
        Dim decIndividualCostBase As Decimal
        Dim objTaxDeferredIncomeCollection As Hashtable
        Dim objTaxDeferredIncomeSubCollection As Hashtable
        Dim decOriginalCostBase As Decimal
        Dim decNewCostBase As Decimal
        Dim blnContainsTaxDeferredComponent As Boolean = False

        For Each objComponentLine As ComponentLine In Me.ComponentLines
            If objComponentLine.TaxDeferred Then
                blnContainsTaxDeferredComponent = True
            End If
        Next

        ' With no tax-deferred line, no asset is changed and nothing is recorded.
        If blnContainsTaxDeferredComponent = False Then
            Exit Sub
        End If

        objTaxDeferredIncomeCollection = AssetIDsPercentage()

        For Each objComponentLine As ComponentLine In Me.ComponentLines
            If objComponentLine.TaxDeferred Then
                ' The total is reset and rebuilt for each tax-deferred line from each asset's cost
                ' on the dividend date.
                decTotalCostBase = 0
                For Each strAssetID As String In Me.AssetIDs
                    Dim objFinancialInstrument As FinancialBase
                    objFinancialInstrument = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetID)
                    ' IDs not found in the asset collection add nothing to the total and are not
                    ' reduced below.
                    If Not objFinancialInstrument Is Nothing Then
                        decTotalCostBase += objFinancialInstrument.CostBasePerUnit * objFinancialInstrument.NumberOfUnitsOwned(Me.Date)
                    End If
                Next
                ' The assets found must have a non-zero total cost on this date, or decimal
                ' division throws DivideByZeroException. Example: a line of 50 over a total cost
                ' of 1000 gives 0.05, so a cost base of 2.00 a unit falls by 0.10.
                decCostBasePercentage = objComponentLine.Amount / decTotalCostBase
                ' A new table for each line keeps that line's before and after values apart from
                ' other lines.
                objTaxDeferredIncomeSubCollection = New Hashtable
                For Each strAssetID As String In Me.AssetIDs
                    Dim objFinancialInstrument As FinancialBase
                    objFinancialInstrument = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetID)
                    If Not objFinancialInstrument Is Nothing Then
                        decOriginalCostBase = objFinancialInstrument.CostBasePerUnit
                        decDividendAmount = objFinancialInstrument.CostBasePerUnit * decCostBasePercentage
                        decNewCostBase = objFinancialInstrument.CostBasePerUnit - decDividendAmount
                        objFinancialInstrument.CostBasePerUnit = decNewCostBase
                        ' Writes the changed instrument back to the entity's asset collection.
                        GlobalValues.CurrentEntity.AssetCollection.Update(objFinancialInstrument)
                        ' A bound of 2 gives three slots. Slot 0 holds the cost base before the
                        ' change and slot 1 the cost base after it.
                        Dim decAmount(2) As Decimal
                        decAmount(0) = decOriginalCostBase
                        decAmount(1) = decNewCostBase

                        ' Hashtable.Add throws ArgumentException if the same asset ID appears
                        ' twice in AssetIDs.
                        objTaxDeferredIncomeSubCollection.Add(strAssetID, decAmount)

                    End If
                Next
                ' One table is added for each tax-deferred component line, in component line
                ' order.
                colTaxDeferredIncomeCollection.Add(objTaxDeferredIncomeSubCollection)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Sets each recorded asset's cost base per unit back to the value in slot 0 of its recorded
    ''' pair.
    ''' </summary>
    Public Sub ReverseCostBaseReductions()
        ' it also exists as an allocation to the cost base of the investor.
        ' (which has the effect of reducing it by the relevant amount of tax deferred income).

        ' Assume, for argument's sake, that a parcel of one unit in a fund is acquired at the beginning of
        ' the tax year for 10 dollars, consisting entirely of prime asset capital. If no income is
        ' distributed at all during the course of that year this situation can still exist at season”s end!

        Dim decDividendAmount As Decimal
        Dim objTaxDeferredIncomeSubCollection As Hashtable
        Dim decOpeningCostBase As Decimal
        Dim decClosingCostBase As Decimal
        Dim decAmount() As Decimal

        ' Tables are restored last line first, so an asset reduced by several lines ends on the
        ' cost base it had before the first line.
        For intIndex As Integer = colTaxDeferredIncomeCollection.Count - 1 To 0 Step -1
            objTaxDeferredIncomeSubCollection = CType(colTaxDeferredIncomeCollection(intIndex), Hashtable)
            For Each strKey As String In objTaxDeferredIncomeSubCollection.Keys
                Dim strAssetID As String
                strAssetID = strKey
                ' Each value must be the Decimal array stored by ProcessCostBaseReductions, or the
                ' cast throws.
                decAmount = CType(objTaxDeferredIncomeSubCollection(strAssetID), Decimal())
                decOpeningCostBase = decAmount(0)
                decDividendAmount = decAmount(1)
                Dim objFinancialInstrument As FinancialBase
                objFinancialInstrument = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetID)
                ' Assets no longer in the collection are skipped.
                If Not objFinancialInstrument Is Nothing Then
                    objFinancialInstrument.CostBasePerUnit = decOpeningCostBase
                    GlobalValues.CurrentEntity.AssetCollection.Update(objFinancialInstrument)
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Maps each asset ID to its share of the total cost on the dividend date, e.g. costs 300 and
    ''' 700 give 0.3 and 0.7. When the total is zero the table is empty.
    ''' </summary>
    Private Function AssetIDsPercentage() As Hashtable

        ' Calculates the percentage of each ownership attributable to each Asset_ID comprising the 
        ' financial instrument in question

        Dim decTotalCostBase As Decimal
        Dim decTotalPercentage As Decimal
        Dim objAssetIDsPercentage As New Hashtable
        Dim objFinancialInstrument As FinancialBase
        Dim decCostBase As Decimal
        Dim decPercentageCostBase As Decimal
        Dim objFinancialInstrumentID As FinancialBase
        Dim strAssetID As String
        Dim decPercentage As Decimal

        For Each strAssetID In Me.AssetIDs
            objFinancialInstrument = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetID)
            ' Every ID must resolve to an instrument here, since the result is used without a
            ' check.
            decTotalCostBase += objFinancialInstrument.CostBasePerUnit * objFinancialInstrument.NumberOfUnitsOwned(Me.Date)
        Next

        If decTotalCostBase = 0 Then ' guard against divide by zero
        Else
            For Each strAssetID In Me.AssetIDs
                objFinancialInstrumentID = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetID)
                decCostBase = objFinancialInstrumentID.CostBasePerUnit * objFinancialInstrumentID.NumberOfUnitsOwned(Me.Date)
                decPercentageCostBase = decCostBase / decTotalCostBase
                ' A repeated asset ID makes Hashtable.Add throw ArgumentException.
                objAssetIDsPercentage.Add(strAssetID, decPercentageCostBase)
            Next

            For Each decPercentage In objAssetIDsPercentage.Values
                decTotalPercentage = decTotalPercentage + decPercentage
            Next
        End If

        Return objAssetIDsPercentage

    End Function
    ''' <summary>
    ''' Default property. It sums the component and tax credit lines whose name matches argName
    ''' ignoring case, and returns 0 when none match.
    ''' </summary>
    Default ReadOnly Property IndexedAmount(ByVal argName As String) As Decimal
        Get
            Dim decTotal As Decimal
            decTotal = 0
            For Each objLine As ComponentLine In Me.ComponentLines
                If objLine.Name.ToUpper.Equals(argName.ToUpper) Then
                    decTotal += objLine.Amount
                End If
            Next
            For Each objLine As TaxCreditLine In Me.TaxCreditLines
                If objLine.Name.ToUpper.Equals(argName.ToUpper) Then
                    decTotal += objLine.Amount
                End If
            Next
            Return decTotal
        End Get
    End Property

    ''' <summary>
    ''' Component lines whose income account's parent is the account referenced by "CGLTAX-CGT".
    ''' </summary>
    ReadOnly Property CapitalGainsTaxable(Optional ByVal argIncludeZeroAmount As Boolean = True) As ArrayList
        Get
            Dim objList As New ArrayList
            Dim strParentNumber As String = CStr(GlobalValues.CurrentEntity.AccountReferences("CGLTAX-CGT"))
            Dim objAccount As Account
            For Each objCurrentLine As ComponentLine In Me.ComponentLines
                ' With argIncludeZeroAmount False, zero and negative amounts are left out, not
                ' only zero ones.
                If Not argIncludeZeroAmount AndAlso objCurrentLine.Amount <= 0 Then Continue For
                objAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objCurrentLine.IncomeAccountNumber)
                If objAccount.ParentNumber.Equals(strParentNumber) Then
                    objList.Add(objCurrentLine)
                End If
            Next
            Return objList
        End Get
    End Property
    ''' <summary>
    ''' Sums the lines from CapitalGainsTaxable under the same zero-amount rule.
    ''' </summary>
    ReadOnly Property CapitalGainsTaxableAmount(Optional ByVal argIncludeZeroAmount As Boolean = True) As Decimal
        Get
            Dim decAmount As Decimal
            decAmount = 0
            For Each objCurrentLine As ComponentLine In Me.CapitalGainsTaxable(argIncludeZeroAmount)
                decAmount += objCurrentLine.Amount
            Next
            Return decAmount
        End Get
    End Property
    ''' <summary>
    ''' Component lines whose income account's parent is the account referenced by "CGLNTAX-CGNT".
    ''' The zero-amount rule is the same as for taxable gains.
    ''' </summary>
    ReadOnly Property CapitalGainsNonTaxable(Optional ByVal argIncludeZeroAmount As Boolean = True) As ArrayList
        Get
            Dim objList As New ArrayList
            Dim strParentNumber As String = CStr(GlobalValues.CurrentEntity.AccountReferences("CGLNTAX-CGNT"))
            Dim objAccount As Account
            For Each objCurrentLine As ComponentLine In Me.ComponentLines
                If Not argIncludeZeroAmount AndAlso objCurrentLine.Amount <= 0 Then Continue For
                objAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objCurrentLine.IncomeAccountNumber)
                If objAccount.ParentNumber.Equals(strParentNumber) Then
                    objList.Add(objCurrentLine)
                End If
            Next
            Return objList
        End Get
    End Property
    ''' <summary>
    ''' Sums the lines from CapitalGainsNonTaxable under the same zero-amount rule.
    ''' </summary>
    ReadOnly Property CapitalGainsNonTaxableAmount(Optional ByVal argIncludeZeroAmount As Boolean = True) As Decimal
        Get
            Dim decAmount As Decimal
            decAmount = 0
            For Each objCurrentLine As ComponentLine In Me.CapitalGainsNonTaxable(argIncludeZeroAmount)
                decAmount += objCurrentLine.Amount
            Next
            Return decAmount
        End Get
    End Property


    Public Overrides Function ToString() As String
        ' While details are pending, the text shows DetailsLaterAmount instead of TotalIncome. The
        ' date uses the entity culture's short date format.
        If Not DetailsLater Then
            Return Me.DividendDistributionType.ToString & " (" & Me.ID & ") of " & Utilities.FormatAsLocalCurrency(Me.TotalIncome, 2) & " received on: " & Me.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        Else
            Return Me.DividendDistributionType.ToString & " (" & Me.ID & ") details needed for  " & Utilities.FormatAsLocalCurrency(Me.DetailsLaterAmount, 2) & " received on: " & Me.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        End If
    End Function
End Class
