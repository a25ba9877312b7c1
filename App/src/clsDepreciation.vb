#Region " Option Statements "
Option Explicit On 
Option Strict On
#End Region

Imports Microsoft.Office.Interop.Outlook
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Exception

#Region "DepreciationItem Class"
''' <summary>
''' One depreciation line of a physical asset, holding its cost, rates, adjustable values and the
''' dated charges applied to it.
''' </summary>
<Serializable()> Public Class DepreciationItem
    Inherits ManageInvestObjectBase

#Region " Private Members "

    Private strUnderLyingAssetID As String = ""
    Private strDescription As String = ""
    Private decCost As Decimal
    Private decOpeningAdjustableValue As Decimal
    Private dteBalancingAdjustableEventDate As Date
    Private decBalancingAdjustableEventTerminationValue As Decimal
    Private decAssessable As Decimal
    Private decDeductible As Decimal
    Private decEffectiveLife As Decimal
    Private decPercentageRate As Decimal
    Private decPercentageNonTaxableUse As Decimal
    Private decDFDVPrimeCost As Decimal
    Private decDFDVDiminishingValue As Decimal
    Private decEOYAdjustableValue As Decimal
    Private enuDepreciationType As DepreciationType
    Private dteDepreciatedThroughTo As Date
    Private colDepreciationRecords As DepreciationRecordCollection
    Private blnReachedEndOfLife As Boolean
    Private strName As String = ""
    Private decOAVAtStartOfYear As Decimal
    Private decDepreciationSoFarThisYear As Decimal
    Private decSalvageValue As Decimal
    Private decMultiplier As Decimal
    Private dteReadyForUseDate As Date
    Private ObjTransactionLock As New Object
#End Region

#Region " Public Properties "

    Public Property Multiplier() As Decimal
        Get
            Return decMultiplier
        End Get
        Set(ByVal Value As Decimal)
            decMultiplier = Value
        End Set
    End Property

    Public Property SalvageValue() As Decimal
        Get
            Return decSalvageValue
        End Get
        Set(ByVal Value As Decimal)
            decSalvageValue = Value
        End Set
    End Property

    Public Property ReadyForUseDate() As Date
        Get
            Return dteReadyForUseDate
        End Get
        Set(ByVal Value As Date)
            dteReadyForUseDate = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property DepreciationSoFarThisYear() As Decimal
        Get
            Return decDepreciationSoFarThisYear
        End Get
        Set(ByVal Value As Decimal)
            decDepreciationSoFarThisYear = Value
        End Set
    End Property

    Public Property OAVAtStartOfYear() As Decimal
        Get
            ' A Decimal compared with Nothing tests for zero, so a start-of-year OAV of exactly 0
            ' counts as unset. The first such read copies OpeningAdjustableValue into the field,
            ' so reading this property can change it.
            If decOAVAtStartOfYear = Nothing Then
                decOAVAtStartOfYear = Me.OpeningAdjustableValue
            End If
            Return decOAVAtStartOfYear
        End Get
        Set(ByVal Value As Decimal)
            decOAVAtStartOfYear = Value
        End Set
    End Property

    Public ReadOnly Property EffectiveLifeEnd() As Date
        Get
            ' Whole years are added as calendar years, and any fractional part is added as days of
            ' a 365-day year, rounded to the nearest day.
            Return Me.ReadyForUseDate.AddYears(Convert.ToInt32(Decimal.Truncate(EffectiveLifeInYears))).AddDays(Convert.ToDouble(Decimal.Round((EffectiveLifeInYears - Decimal.Truncate(EffectiveLifeInYears)) * CType(365, Decimal))))
        End Get
    End Property

    Public Property ReachedEndOfLife() As Boolean
        Get
            ' This is recomputed from the dates on every read and is True only on an exact match.
            ' PerformDepreciation clamps its target to EffectiveLifeEnd, so a run to the end of
            ' life lands on equality.
            If EffectiveLifeEnd.Equals(DepreciatedThroughToDate) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            blnReachedEndOfLife = Value
        End Set
    End Property

    Public Property AssetID() As String
        Get
            Return strUnderLyingAssetID
        End Get
        Set(ByVal Value As String)
            strUnderLyingAssetID = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.strDescription
        End Get
        Set(ByVal Value As String)
            Me.strDescription = Value
        End Set
    End Property

    Public ReadOnly Property DateBuilt() As Date
        Get
            Dim retDateBuilt As Date

            ' For the ID "AST" the date built is Date.MinValue; any other ID must resolve to a
            ' PhysicalAsset in the current entity, or the cast fails.
            If Me.AssetID.Equals("AST") Then
                retDateBuilt = Nothing
            Else
                retDateBuilt = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.AssetID), PhysicalAsset).DateBuilt
            End If

            Return retDateBuilt
        End Get
    End Property

    Public Property Cost() As Decimal
        Get
            Return Me.decCost
        End Get
        Set(ByVal Value As Decimal)
            decCost = Value
        End Set
    End Property

    Public Property OpeningAdjustableValue() As Decimal
        Get
            Return Me.decOpeningAdjustableValue
        End Get
        Set(ByVal Value As Decimal)
            Me.decOpeningAdjustableValue = Value
        End Set
    End Property

    Public Property BalancingAdjustableEventDate() As Date
        Get
            Return Me.dteBalancingAdjustableEventDate
        End Get
        Set(ByVal Value As Date)
            Me.dteBalancingAdjustableEventDate = Value
        End Set
    End Property

    Public Property BalancingAdjustableEventTerminationValue() As Decimal
        Get
            Return Me.decBalancingAdjustableEventTerminationValue
        End Get
        Set(ByVal Value As Decimal)
            Me.decBalancingAdjustableEventTerminationValue = Value
        End Set
    End Property

    Public Property Assessable() As Decimal
        Get
            Return Me.decAssessable
        End Get
        Set(ByVal Value As Decimal)
            Me.decAssessable = Value
        End Set
    End Property

    Public Property Deductible() As Decimal
        Get
            Return Me.decDeductible
        End Get
        Set(ByVal Value As Decimal)
            Me.decDeductible = Value
        End Set
    End Property

    Public Property EffectiveLifeInYears() As Decimal
        Get
            Return Me.decEffectiveLife
        End Get
        Set(ByVal Value As Decimal)
            Me.decEffectiveLife = Value
        End Set
    End Property

    Public Property PercentageRate() As Decimal
        Get
            Return Me.decPercentageRate
        End Get
        Set(ByVal Value As Decimal)
            Me.decPercentageRate = Value
        End Set
    End Property

    Public Property PercentageNonTaxableUse() As Decimal
        Get
            Return Me.decPercentageNonTaxableUse
        End Get
        Set(ByVal Value As Decimal)
            Me.decPercentageNonTaxableUse = Value
        End Set
    End Property

    Public Property DeductionForDeclineInValuePrimeCost() As Decimal
        Get
            Return Me.decDFDVPrimeCost
        End Get
        Set(ByVal Value As Decimal)
            Me.decDFDVPrimeCost = Value
        End Set
    End Property

    Public Property DeductionForDeclineInValueDiminishingValue() As Decimal
        Get
            Return decDFDVDiminishingValue
        End Get
        Set(ByVal Value As Decimal)
            Me.decDFDVDiminishingValue = Value
        End Set
    End Property

    Public Property AdjustableValueAtEndOfYear() As Decimal
        Get
            Return Me.decEOYAdjustableValue
        End Get
        Set(ByVal Value As Decimal)
            Me.decEOYAdjustableValue = Value
        End Set
    End Property

    Public Property DepreciationType() As DepreciationType
        Get
            Return enuDepreciationType
        End Get
        Set(ByVal Value As DepreciationType)
            Me.enuDepreciationType = Value
        End Set
    End Property

    Public Property DepreciationTypeString() As String
        Get
            Dim retType As String

            ' Any other enum value leaves retType as Nothing.
            Select Case Me.enuDepreciationType
                Case Global.DepreciationType.DiminishingValue
                    retType = "Diminishing Value"
                Case Global.DepreciationType.StraightLine
                    retType = "Prime Cost"
            End Select

            'Return the return value
            Return retType
        End Get
        Set(ByVal Value As String)

            ' Only the exact labels returned by the getter are recognised; any other string leaves
            ' the type unchanged.
            Select Case Value
                Case "Diminishing Value"
                    enuDepreciationType = Global.DepreciationType.DiminishingValue
                Case "Prime Cost"
                    enuDepreciationType = Global.DepreciationType.StraightLine
            End Select

        End Set
    End Property


    Public ReadOnly Property DepreciatedToDate() As Date
        Get
            'First order the collection
            Dim AListRecords As ArrayList = Me.DepreciationRecords.Records
            ' Sort reorders the live Records list in place, using a blank record instance as the
            ' comparer.
            AListRecords.Sort(New DepreciationItemDepreciationRecord)

            'Now if there are records in the collection then
            'grab the depreciation complete date from the last record in the collection.
            Dim intCount As New Integer
            intCount = AListRecords.Count

            ' With no records the index is -1 and Item throws ArgumentOutOfRangeException.
            ' ArrayList.Sort is unstable, so among records sharing the latest to-date any one may
            ' be last.
            Return CType(AListRecords.Item(intCount - 1), DepreciationItemDepreciationRecord).DepreciationProcessedTo
        End Get
    End Property

    Public Property DepreciatedThroughToDate() As Date
        Get
            Return Me.dteDepreciatedThroughTo
        End Get
        Set(ByVal Value As Date)
            Me.dteDepreciatedThroughTo = Value
        End Set
    End Property

    Default Public ReadOnly Property DaysHeldThisFinancialYear(ByVal EndDateToUse As Date) As Long
        Get
            Dim decDaysHeld As Decimal
            ' The later of ReadyForUseDate and DateBuilt starts the count, and negative counts are
            ' clamped to 0.
            If Me.ReadyForUseDate > Me.DateBuilt Then
                decDaysHeld = Utilities.DaysHeldThisFinancialYear(Me.ReadyForUseDate, EndDateToUse)
            Else
                decDaysHeld = Utilities.DaysHeldThisFinancialYear(Me.DateBuilt, EndDateToUse)
            End If

            If decDaysHeld < 0 Then
                decDaysHeld = 0
            End If

            Return Convert.ToInt64(decDaysHeld)

        End Get
    End Property

    Public ReadOnly Property DaysSinceLastDepreciationApplication(ByVal ToDate As Date) As Long
        Get
            Dim decDaysHeld As Decimal

            ' DateDiff counts whole days. Zero or negative results, i.e. ToDate on or before the
            ' through-date, return 0.
            decDaysHeld = DateDiff(DateInterval.Day, Me.DepreciatedThroughToDate, ToDate)

            If decDaysHeld > 0 Then
                Return Convert.ToInt64(decDaysHeld)
            Else
                Return 0
            End If

        End Get
    End Property

    Public Property DepreciationRecords() As DepreciationRecordCollection
        Get
            Return Me.colDepreciationRecords
        End Get
        Set(ByVal Value As DepreciationRecordCollection)
            Me.colDepreciationRecords = Value
        End Set
    End Property

    Public ReadOnly Property PercentageOfTotalAssetsWrittenDownValue() As Decimal
        Get
            'Grab the underlying assets wdv
            Dim decAstWDV As Decimal = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.AssetID), PhysicalAsset).WrittenDownValue

            ' Decimal division by a zero written-down value throws DivideByZeroException.
            Return Me.OpeningAdjustableValue / decAstWDV

        End Get
    End Property
#End Region

#Region " Constructors "

    Public Sub New(ByVal ArgAsset As PhysicalAsset)
        MyBase.New("DSI")
        strUnderLyingAssetID = ArgAsset.ID
        ' Each item owns its own record collection, created here and tied to this item's ID.
        colDepreciationRecords = New DepreciationRecordCollection(Me)
    End Sub
#End Region

#Region " Public Methods "

    Public Overrides Function ToString() As String
        Return Me.Description
    End Function
#End Region

#Region "Perform Depreciation"

    ''' <summary>
    ''' Computes the charge from the last depreciated date to the target date, by prime cost or
    ''' diminishing value. Records and adjustable values are updated only when both
    ''' UpdateThroughToDate and UpdateOAV are True; BlnEndOfYear also rolls the start-of-year OAV.
    ''' </summary>
    Function PerformDepreciation( _
        Optional ByVal ArgCalculateDepreciationTo As Object = Nothing, _
        Optional ByVal UpdateThroughToDate As Boolean = False, _
        Optional ByVal UpdateOAV As Boolean = False, _
        Optional ByVal BlnEndOfYear As Boolean = False, _
        Optional ByVal BlnThrowExceptions As Boolean = True _
        ) As Decimal

        With Me
            ' An omitted argument converts to Date.MinValue, which compares equal to Nothing, so
            ' the run defaults to EndOfPeriod.
            Dim dteCalculateDepreciationTo As Date = CType(ArgCalculateDepreciationTo, Date)

            If dteCalculateDepreciationTo = Nothing Then
                dteCalculateDepreciationTo = GlobalValues.CurrentEntity.EndOfPeriod
            End If

            'Depreciation may not be performed outside of the current financial period
            If DateValidation.IsWithinEntityFinancialPeriod(dteCalculateDepreciationTo) = False Then
                ' The message stops the run, and it is shown even when BlnThrowExceptions
                ' is False.
                MessageBox.Show("Cannot depreciate an item outside of the current financial period.", "Depreciation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            'Stop depreciating the item past the end of its effective life.
            If dteCalculateDepreciationTo > Me.EffectiveLifeEnd Then
                ' Targets past the end of effective life are clamped to EffectiveLifeEnd, so
                ' repeated runs cannot depreciate beyond it.
                If BlnThrowExceptions = True Then
                    MessageBox.Show("You have chosen to depreciate " & Me.Description & " to " & dteCalculateDepreciationTo.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & _
                        "." & ControlChars.CrLf & "That date is past the end of the effective life for this item (" & Me.EffectiveLifeEnd.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")." & ControlChars.CrLf & "The item will be depreciated to: " & _
                        Me.EffectiveLifeEnd.ToString("d", GlobalValues.CurrentEntity.CultureInfo), "End of Effective Life.", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                End If

                'Make the date to depreciate to the end of the effective life.
                dteCalculateDepreciationTo = Me.EffectiveLifeEnd
            End If

            'If the end date to begin the depreciation calculations to is older then exit with an exception... except if the date is the
            'same as the dtebuilt in which case we do allow the depreciation to run.
            If Not dteCalculateDepreciationTo >= CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.AssetID), PhysicalAsset).DateBuilt() Then
                ' Returning Nothing from a Decimal function yields 0, the same result as a zero
                ' charge.
                If BlnThrowExceptions = True Then
                    MessageBox.Show("Cannot perform depreciation on an item before the date built for that item." & ControlChars.CrLf & ControlChars.CrLf & _
                    "'Perform Depreciation to:' value may not be before: " & Me.DateBuilt.ToString("d", GlobalValues.CurrentEntity.CultureInfo), "Depreciation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return Nothing
                Else
                    Return Nothing
                End If
            Else
                'Create a date for us to start depreciating the amount from
                Dim decTotalDepreciation As Decimal
                Dim decDepreciationDays As Decimal

                Dim dteDepreciateFrom As Date

                'If the depreciated through to date is blank then set this date to the date that represents our financial years start.
                If Me.DepreciatedThroughToDate = Nothing Then
                    ' On the first run the through-date is set to ReadyForUseDate if that falls
                    ' within the current period, otherwise to StartOfPeriod. This assignment
                    ' persists even when both update flags are False, so a preview run also fixes
                    ' the starting point.
                    If GlobalValues.CurrentEntity.StartOfPeriod <= Me.ReadyForUseDate AndAlso Me.ReadyForUseDate <= GlobalValues.CurrentEntity.EndOfPeriod Then
                        Me.DepreciatedThroughToDate = Me.ReadyForUseDate
                    Else
                        Me.DepreciatedThroughToDate = GlobalValues.CurrentEntity.StartOfPeriod
                    End If

                End If

                'If the depreciated through to date and the date built are the same then the items depreciation period is only one day
                'from the date built (the date that represents another years start (FY) + 1 Day)
                If Me.DepreciatedThroughToDate = Me.DateBuilt Then
                    ' The from-date normally starts the day after the last depreciated date. It
                    ' equals DateBuilt only when the through-date is DateBuilt, so that day is not
                    ' skipped.
                    dteDepreciateFrom = Me.DateBuilt
                Else
                    dteDepreciateFrom = Me.DepreciatedThroughToDate.Date.AddDays(1)
                End If

                'Cannot depreciate from one date to the same date! therefore we will simply display a message
                If dteCalculateDepreciationTo = dteDepreciateFrom Then
                    ' A from-date equal to the target returns 0 with no record and no state
                    ' change.
                    If BlnThrowExceptions = True Then
                        MessageBox.Show("Depreciate from " & dteDepreciateFrom.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & _
                            " and Depreciate to " & dteCalculateDepreciationTo.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " dates may not be the same .", _
                            "Depreciation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return Nothing
                Else
                    Return Nothing
                    End If
                End If

                'If the dates have come out as the same then there are no days in which to
                'depreciate the asset for and we will simply return a depreciation value of 0
                'Note this is dependant on the AllowCalculateTo dates being before the assets DepreciatedThroughToDate
                'date in which case the unwanted millage is calculated out of the assets revenue earnings.

                'Otherwise we will grab the difference in days that we need to depreciate the asset.
                If dteCalculateDepreciationTo > dteDepreciateFrom Then
                    ' Subtract excludes the first day, so 1 is added to make the span inclusive.
                    ' E.g. 1 Jul to 30 Sep is 91 days + 1 = 92.
                    Dim tsDepreciationRequired As TimeSpan = dteCalculateDepreciationTo.Subtract(dteDepreciateFrom)

                    'Add 1 day to the time span as you will want to include the first day on which depreciation is being 
                    'run for as the time span will automatically minus this figure from the end date for reasons we don't
                    'need to worry about.
                    decDepreciationDays = CType(tsDepreciationRequired.TotalDays, Decimal) + 1
                ElseIf dteCalculateDepreciationTo < dteDepreciateFrom Then
                    'Either the end of the depreciate to date is the same as the dteDepreciatefrom
                    'Which means that the date to depreciate down to wishes to depreciate the entire
                    'period between these 2 dates, OR it wishes to depreciate a lot less days!
                    If dteCalculateDepreciationTo = Me.DateBuilt OrElse dteCalculateDepreciationTo = GlobalValues.CurrentEntity.StartOfPeriod Then
                        ' This branch handles a target before the from-date, so the days count
                        ' back from the through-date and are zero or negative. The charge below
                        ' then comes out negative and reduces total depreciation. E.g.
                        ' through-date 31 Mar and target 1 Mar give -30 days.
                        Dim tsDepreciationRequired As TimeSpan = dteCalculateDepreciationTo.Subtract(Me.DepreciatedThroughToDate)

                        ' When the target is DateBuilt or StartOfPeriod, one more day is taken off
                        ' the negative count.
                        decDepreciationDays = CType(tsDepreciationRequired.TotalDays, Decimal) - 1
                    Else
                        Dim tsDepreciationRequired As TimeSpan = dteCalculateDepreciationTo.Subtract(Me.DepreciatedThroughToDate)

                        decDepreciationDays = CType(tsDepreciationRequired.TotalDays, Decimal)
                    End If
                End If

                'There are a number of occasions when depreciation cannot be applied, 
                'when the two applicable dates are the same, eg when the system date
                'matches the end of the financial year date, and when the assets purchase
                'date matches the Financial Year start date.
                If dteDepreciateFrom.Equals(dteCalculateDepreciationTo) Then
                    Return 0
                End If

                'Grab the accumulated depreciation account and the depreciation account to be credited and debited against when posting a claim for the item
                Dim DACreditAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.AssetID), PhysicalAsset).AccumulatedDepreciationAccountNumber)
                Dim DADebitAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.AssetID), PhysicalAsset).DepreciationExpenseAccountNumber)

                'Begin to Calculate the Claim can now begin...
                'We now have all we need to begin the calculations.

                'First run a calculation check to ensure that we can actually depreciate any value from the asset...
                'For all intensive purposes this really only affects Prime Cost applications as Diminishing Value
                'deductions will always achieve a return if you allow decimal places.
                'Prime Cost = Cost * Effective Life * %
                'DV = Cost - (Cost - DFDV) - // use prime cost from the formula from thereafter

                'Need to calculate the deduction based on the methods of the item...
                If Me.DepreciationType = Global.DepreciationType.StraightLine Then
                    'Calculate the total deduction for the year.
                    decTotalDepreciation = (Me.Cost - Me.SalvageValue) * _
                    (decDepreciationDays / CType(365, Decimal)) * (Me.PercentageRate / CType(100, Decimal)) * ((CType(100, Decimal) - Me.PercentageNonTaxableUse) / CType(100, Decimal))
                    'Generate a Depreciation Record
                    Dim objDepreciationRecord As New DepreciationItemDepreciationRecord(Today, dteDepreciateFrom, dteCalculateDepreciationTo, decTotalDepreciation, DACreditAccount, DADebitAccount)

                    'If updating is specified, then update the depreciation records and OAV
                    If UpdateThroughToDate And UpdateOAV Then
                        ' The charge is (Cost - SalvageValue) × days/365 × rate/100 × taxable
                        ' share. E.g. cost 10000, salvage 0, rate 20, 92 days and 0% non-taxable
                        ' use give 504.109…, returned as 504.11. The record holds the unrounded
                        ' figure and is stored only when UpdateThroughToDate and UpdateOAV are
                        ' both True.
                        Me.DepreciationRecords.AddRecord(objDepreciationRecord)
                    End If

                    ' UpdateOAV without UpdateThroughToDate recomputes the OAV from the existing
                    ' records only, because this charge was not added to them.
                    If UpdateOAV Then
                        'We need to calculate the total amount paid for the depreciation and the cost of the item to
                        'arrive at the OAV.
                        Dim decTotalPaid As Decimal = 0D
                        For Each objItem As DepreciationItemDepreciationRecord In Me.DepreciationRecords.Records
                            decTotalPaid += objItem.DepreciationAmount
                        Next

                        ' The OAV is rebuilt from every stored record rather than by subtracting
                        ' this charge, so it matches the record list. Records hold unrounded
                        ' amounts, so the total can differ by fractions of a cent from the sum of
                        ' the rounded returns.
                        Dim decStartOfYearOAV As Decimal = Me.OAVAtStartOfYear
                        Me.OpeningAdjustableValue = Me.Cost - decTotalPaid

                        Me.DepreciationSoFarThisYear = decStartOfYearOAV - Me.OpeningAdjustableValue

                        'Update the underLying DepreciatedToDate property if we have been
                        'asked to.
                        If UpdateThroughToDate Then
                            ' The through-date advances only inside the UpdateOAV block, so
                            ' UpdateThroughToDate on its own never moves it.
                            Me.DepreciatedThroughToDate = dteCalculateDepreciationTo
                        End If

                        'Update the oav at the start of the year if we have been asked to.
                        If BlnEndOfYear Then
                            Me.OAVAtStartOfYear = Me.OpeningAdjustableValue
                        End If
                    End If

                    'Return value depreciated during this period for this item.
                    Return Decimal.Round(decTotalDepreciation, 2)
                ElseIf Me.DepreciationType = Global.DepreciationType.DiminishingValue Then
                    'Remember DV is calculated in 2 parts, (Remaining part days The last calculation (DFDV))
                    'Total Amount = OAV in force * Remaining days / 365 * % rate * (100 - Non Taxable % / 100) + (OAV * DFDV days - breaklinedate days / 365)

                    'First grab the breakline / item made ready for use date
                    Dim dteBreakLineDate As Date
                    ' A freshly declared Date equals Nothing, so this branch always runs. It uses
                    ' the same in-period rule as the through-date initialisation above.
                    If dteBreakLineDate = Nothing Then
                        If GlobalValues.CurrentEntity.StartOfPeriod <= Me.ReadyForUseDate AndAlso Me.ReadyForUseDate <= GlobalValues.CurrentEntity.EndOfPeriod Then
                            dteBreakLineDate = Me.ReadyForUseDate
                        Else
                            dteBreakLineDate = GlobalValues.CurrentEntity.StartOfPeriod
                        End If
                    End If
                    Dim decDFDVDateDepDays As Decimal

                    'Calculating the Deduction for the last part of the calculation.
                    'Start by grabbing the DFDV days figure!

                    'Do some basic checks to ensure that the DateBuilt is not the same as the BreakLineDate!
                    If Me.DepreciatedThroughToDate = dteBreakLineDate Then
                        ' The DFDV days are the days already depreciated in the period, from the
                        ' break-line date up to the from-date. On a first run the from-date is the
                        ' break-line + 1 day, giving 1 day.
                        Dim tsDepreciationRequired As TimeSpan = dteDepreciateFrom.Subtract(dteBreakLineDate)
                        decDFDVDateDepDays = CType(tsDepreciationRequired.TotalDays, Decimal)
                    ElseIf Me.DepreciatedThroughToDate > dteBreakLineDate Then
                        Dim tsDepreciationRequired As TimeSpan = dteDepreciateFrom.Subtract(dteBreakLineDate)
                        decDFDVDateDepDays = CType(tsDepreciationRequired.TotalDays, Decimal) + 1
                    ElseIf Me.DepreciatedThroughToDate < dteBreakLineDate Then
                        Dim tsDepreciationRequired As TimeSpan = dteDepreciateFrom.Subtract(dteBreakLineDate)
                        decDFDVDateDepDays = CType(tsDepreciationRequired.TotalDays, Decimal) - 1
                    End If

                    'Need to calculate the total amount which includes (The result of two calculations - Remaining DV and DFDV)
                    'Remember DV is calculated in 2 parts, (Remaining part days The last calculation (DFDV))
                    'Total Amount = (OAV in force * Remaining days) / 365 * % rate * (100 - Non Taxable % / 100) + (OAV * DFDV days - breaklinedate days / 365)
                    'Total DP = (1000 * 63) / 365 * 15 *  = OAV - dp then copied back into OAV
                    'Remaining DV the remainder of the deduction is simply calculated by taking the OAV for that item calculating that value for the remaining days, 
                    'REM FORMULA:  (OAV * 80) / 365 * 15% * (100 -  % non taxable use) then deducting this from the following cell.
                    Dim decTotalDueDiminishingValue As Decimal
                    ' The cumulative charge for (days + DFDV days) is computed on the
                    ' start-of-year OAV, and the DFDV share is then subtracted, leaving this
                    ' span's charge. E.g. OAV 1000, rate 15, 92 days and 93 DFDV days: 76.03 -
                    ' 38.22 = 37.81.
                    Dim decTotalDueDFDV As Decimal

                    'Calculate the figure.
                    decTotalDueDiminishingValue = ((Me.OAVAtStartOfYear) * ((decDepreciationDays + decDFDVDateDepDays) / CType(365, Decimal)) * (PercentageRate / 100) * ((CType(100, Decimal) - Me.PercentageNonTaxableUse) / CType(100, Decimal)))

                    'Now check if the value returned is < or > than the salvage value (value remaining at end of life) and if it is then ... we
                    'can only deduct the amount remaining after the value remaining at end of life has been reached.
                    If Me.SalvageValue > 0 AndAlso decTotalDueDiminishingValue > (Me.OAVAtStartOfYear - Me.SalvageValue) Then
                        ' The cap applies only when SalvageValue > 0, and it applies to the
                        ' cumulative figure before the DFDV share is subtracted. If the DFDV share
                        ' exceeds the capped figure, the net charge is negative.
                        decTotalDueDiminishingValue = Me.OAVAtStartOfYear - Me.SalvageValue
                    End If

                    'Calculate the remaining DV element 
                    decTotalDueDFDV = Me.OAVAtStartOfYear * (decDFDVDateDepDays / CType(365, Decimal)) * (Me.PercentageRate / CType(100, Decimal)) * ((CType(100, Decimal) - Me.PercentageNonTaxableUse) / 100)

                    'Reduce the RemainingDV figure from the decTotalDueDiminishingValue figure
                    decTotalDueDiminishingValue = decTotalDueDiminishingValue - decTotalDueDFDV

                    'Build the depreciation record!
                    Dim objDepreciationRecord As New DepreciationItemDepreciationRecord(Today, dteDepreciateFrom, dteCalculateDepreciationTo, decTotalDueDiminishingValue, DACreditAccount, DADebitAccount)

                    'If updating is specified, then update the depreciation records and OAV
                    If UpdateThroughToDate And UpdateOAV Then
                        Me.DepreciationRecords.AddRecord(objDepreciationRecord)
                    End If

                    'Update the OAV now if we need to!
                    If UpdateOAV Then
                        'We need to calculate the total amount paid for the depreciation and the cost of the item to
                        'arrive at the OAV.
                        Dim decTotalPaid As Decimal = 0D
                        For Each objItem As DepreciationItemDepreciationRecord In Me.DepreciationRecords.Records
                            decTotalPaid += objItem.DepreciationAmount
                        Next

                        Me.OpeningAdjustableValue = Me.Cost - decTotalPaid

                        Me.DepreciationSoFarThisYear = Me.OAVAtStartOfYear - Me.OpeningAdjustableValue

                        'Update the underLying DepreciatedToDate property if we have been
                        'asked to.
                        If UpdateThroughToDate Then
                            Me.DepreciatedThroughToDate = dteCalculateDepreciationTo
                        End If

                        'Update the oav at the start of the year if we have been asked to.
                        If BlnEndOfYear Then
                            Me.OAVAtStartOfYear = Me.OpeningAdjustableValue
                        End If
                    End If

                    ' Rounded to 2 places, while the record keeps the unrounded value. Any other
                    ' DepreciationType reaches no Return, so the function yields 0.
                    Return Decimal.Round(decTotalDueDiminishingValue, 2)
                Else
                    'this will be hit when neither Diminishing Value or Prime Cost depreciation is being used.
                End If
            End If

        End With


    End Function

#End Region

End Class
#End Region

#Region " New Depreciation Item Depreciation (Make Ready For Use) Class "
''' <summary>
''' One dated charge with its accounts. It also implements IComparer, so an instance can order
''' records by processed-to date.
''' </summary>
<Serializable()> Public Class DepreciationItemDepreciationRecord
    Implements IComparer

#Region " Private Members "

    Private dteDepreciationProcessedOn As Date
    Private dteDepreciationProcessedFrom As Date
    Private dteDepreciationProcessedTo As Date
    Private decDepreciationAmount As Decimal
    Private strCreditAccountNumber As String
    Private strDebitAccountNumber As String
    Private dteStartAdjustableValue As Date
    Private dteEndAdjustableValue As Date
    Private ObjTransactionLock As New Object

#End Region

#Region " Public Properties "

    Public Property EndAdjustableValue() As Date
        Get
            Return Me.dteEndAdjustableValue
        End Get
        Set(ByVal Value As Date)
            Me.dteEndAdjustableValue = Value
        End Set
    End Property

    Public Property StartAdjustableValue() As Date
        Get
            Return Me.dteStartAdjustableValue
        End Get
        Set(ByVal Value As Date)
            Me.dteStartAdjustableValue = Value
        End Set
    End Property

    Public Property DepreciationProcessedOn() As Date
        Get
            Return Me.dteDepreciationProcessedOn
        End Get
        Set(ByVal Value As Date)
            Me.dteDepreciationProcessedOn = Value
        End Set
    End Property

    Public Property DepreciationProcessedFrom() As Date
        Get
            Return Me.dteDepreciationProcessedFrom
        End Get
        Set(ByVal Value As Date)
            Me.dteDepreciationProcessedFrom = Value
        End Set
    End Property

    Public Property DepreciationProcessedTo() As Date
        Get
            Return Me.dteDepreciationProcessedTo
        End Get
        Set(ByVal Value As Date)
            Me.dteDepreciationProcessedTo = Value
        End Set
    End Property

    Public Property DepreciationAmount() As Decimal
        Get
            Return Me.decDepreciationAmount
        End Get
        Set(ByVal Value As Decimal)
            Me.decDepreciationAmount = Value
        End Set
    End Property

    Public Property CreditAccountNumber() As String
        Get
            Return Me.strCreditAccountNumber
        End Get
        Set(ByVal Value As String)
            Me.strCreditAccountNumber = Value
        End Set
    End Property

    Public Property DebitAccountNumber() As String
        Get
            Return Me.strDebitAccountNumber
        End Get
        Set(ByVal Value As String)
            Me.strDebitAccountNumber = Value
        End Set
    End Property

#End Region

#Region " Constructors "

    Public Sub New()

    End Sub

    Public Sub New( _
    ByVal ArgProcessedOn As Date, _
    ByVal ArgProcessedFrom As Date, _
    ByVal ArgProcessedTo As Date, _
    ByVal ArgAmount As Decimal, _
    ByVal ArgCreditAccount As Account, _
    ByVal ArgDebitAccount As Account)

        Me.DepreciationProcessedOn = ArgProcessedOn
        Me.DepreciationProcessedFrom = ArgProcessedFrom
        Me.DepreciationProcessedTo = ArgProcessedTo

        Me.DepreciationAmount = ArgAmount

        ' Only the account numbers are kept, and a Nothing account throws NullReferenceException
        ' here.
        Me.CreditAccountNumber = ArgCreditAccount.Number
        Me.DebitAccountNumber = ArgDebitAccount.Number

    End Sub

    Public Sub New( _
    ByVal ArgProcessedOn As Date, _
    ByVal ArgProcessedFrom As Date, _
    ByVal ArgProcessedTo As Date, _
    ByVal ArgAmount As Decimal, _
    ByVal ArgCreditAccountNumber As String, _
    ByVal ArgDebitAccountNumber As String)

        Me.DepreciationProcessedOn = ArgProcessedOn
        Me.DepreciationProcessedFrom = ArgProcessedFrom
        Me.DepreciationProcessedTo = ArgProcessedTo

        Me.DepreciationAmount = ArgAmount

        Me.CreditAccountNumber = ArgCreditAccountNumber
        Me.DebitAccountNumber = ArgDebitAccountNumber

    End Sub


#End Region

#Region " Sorting Interface compliance "

    ''' <summary>
    ''' Both arguments must be DepreciationItemDepreciationRecord, or CType throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim DItem1 As DepreciationItemDepreciationRecord = CType(x, DepreciationItemDepreciationRecord)
        Dim DItem2 As DepreciationItemDepreciationRecord = CType(y, DepreciationItemDepreciationRecord)

        ' Orders records by processed-to date ascending and compares the private fields directly.
        ' Equal dates return 0.
        If DItem1.dteDepreciationProcessedTo > DItem2.dteDepreciationProcessedTo Then
            Return 1
        ElseIf DItem1.dteDepreciationProcessedTo = DItem2.dteDepreciationProcessedTo Then
            Return 0
        ElseIf DItem1.dteDepreciationProcessedTo < DItem2.dteDepreciationProcessedTo Then
            Return -1
        End If

    End Function

#End Region

End Class
#End Region

#Region " Depreciation Records Collection Class "

<Serializable()> Public Class DepreciationRecordCollection
    Inherits ManageInvestCollectionBase

#Region " Private Members "

    Private ObjTransactionLock As New Object
    Private AListRecords As ArrayList
    Private objItemID As String

#End Region

#Region " Public Properties "

    Public Property Records() As ArrayList
        Get
            Return Me.AListRecords
        End Get
        Set(ByVal Value As ArrayList)
            Me.AListRecords = Value
        End Set
    End Property

#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Records are appended with no duplicate or date-overlap check, and insertion order is kept
    ''' until DepreciatedToDate sorts the list.
    ''' </summary>
    Public Sub AddRecord(ByVal argRecord As DepreciationItemDepreciationRecord)
        Me.Records.Add(argRecord)
    End Sub

#End Region

#Region " Constructors "

    Public Sub New(ByVal ArgItem As DepreciationItem)
        MyBase.New("DRC")
        Me.objItemID = ArgItem.ID
        Me.AListRecords = New ArrayList
    End Sub


#End Region

End Class

#End Region

#Region " Depreciation Schedule Collection Class "

''' <summary>
''' Collection of DepreciationItems for one asset; PerformDepreciation is run on each item in turn.
''' </summary>
<Serializable()> Public Class DepreciationSchedule
    Inherits ManageInvestCollectionBase

#Region " Private Members "

    Private strAssetID As String
    Private ObjTransactionLock As New Object

#End Region

#Region " Public Properties "

    Public Property AssetID() As String
        Get
            Return Me.strAssetID
        End Get
        Set(ByVal Value As String)
            Me.strAssetID = Value

            ' Every item's AssetID is rewritten, so the items always follow the schedule's asset.
            For Each objItem As DepreciationItem In Me.Items
                objItem.AssetID = Value
            Next

        End Set
    End Property

#End Region

#Region " Constructors "

    Public Sub New(ByVal Ast As Asset)
        MyBase.New("DSI", 5)
        Me.AssetID = Ast.ID
    End Sub

#End Region

#Region " Depreciation Methods "

    Public Sub ApplyDepreciation(Optional ByVal ToDate As Object = Nothing)

        For Each objItem As DepreciationItem In Me.Items
            ' Both update flags are passed as True, so each item's record is added and its OAV and
            ' through-date are updated. The returned amounts are discarded.
            objItem.PerformDepreciation(ToDate, True, True, , True)
        Next

    End Sub

#End Region

End Class

#End Region

#Region " Depreciation Table Collection Class "

''' <summary>
''' Effective-life entries that can be looked up by their Group name.
''' </summary>
<Serializable()> Public Class DepreciationTable
    Inherits ManageInvestCollectionBase

    Private ObjTransactionLock As New Object

    Default Public Overloads ReadOnly Property Items(ByVal StrArgGroup As String) As ArrayList
        Get
            Dim AListItems As New ArrayList

            'Return all the depreciation items in this collection that match the group argument.
            For Each objItem As DepreciationTableItem In Me.Items
                ' String.Equals is case-sensitive and ordinal. Each call builds a new list, which
                ' is empty when no item matches.
                If objItem.Group.Equals(StrArgGroup) Then
                    AListItems.Add(objItem)
                End If
            Next

            Return AListItems
        End Get
    End Property

    Public ReadOnly Property GroupNames() As ArrayList
        Get
            Dim AListNames As New ArrayList

            'Run through the colection items and return the distinct values
            For Each objItem As DepreciationTableItem In Me.Items
                ' Distinct group names in first-seen order; the Contains test is case-sensitive.
                If Not AListNames.Contains(objItem.Group) Then
                    AListNames.Add(objItem.Group)
                End If
            Next

            Return AListNames
        End Get
    End Property

#Region " Constructors "

    Public Sub New()
        MyBase.New("DTI", 5)
    End Sub

#End Region

End Class

#End Region

#Region " Depreciation Table Item Class "

''' <summary>
''' Group, name and effective life are set only in the constructor.
''' </summary>
<Serializable()> Public Class DepreciationTableItem
    Inherits ManageInvestObjectBase

#Region " Private Members "

    Private DTIGroup As String
    Private DTIName As String
    Private DTIEffectiveLife As Decimal
    Private ObjTransactionLock As New Object

#End Region

#Region " Public Properties "

    Public ReadOnly Property Group() As String
        Get
            Return Me.DTIGroup
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return Me.DTIName
        End Get
    End Property

    Public ReadOnly Property EffectiveLife() As Decimal
        Get
            Return Me.DTIEffectiveLife
        End Get
    End Property

#End Region

#Region " Constructors "

    Public Sub New(ByVal Group As String, ByVal Name As String, ByVal EffectiveLife As Decimal)
        MyBase.New("DTI")
        Me.DTIGroup = Group
        Me.DTIName = Name
        Me.DTIEffectiveLife = EffectiveLife
    End Sub

#End Region

End Class

#End Region
