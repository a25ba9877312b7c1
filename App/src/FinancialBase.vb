''' <summary>
''' Base type for financial assets that track brokerage, a code, an exchange, a listing flag, units
''' purchased, cost base per unit, and a dated history of units owned held in an OwnershipRecord.
''' NumberOfUnitsOwned reads that history by walking back day by day to the latest record. Its
''' setter writes a record and shifts every later record by the change, so later counts stay
''' consistent. AdjustedStartingMarketValuePerUnit combines this history with sale records to
''' rescale a starting per-unit value for unit changes. OwnershipRecord, defined after this class,
''' is the Date-to-Decimal table behind it.
''' </summary>
<Serializable()> Public MustInherit Class FinancialBase
    Inherits Asset

#Region "Ivars"

    Private decBrokerageFee As Decimal
    Private strCode As String
    Private strExchangeID As String
    Private blnListed As Boolean 'If False the stock is listed in the Unlisted provision "Provisions for diminutin in value of unlisted investment")
    Private colOwnershipRecord As OwnershipRecord
    Private decCostBasePerUnit As Decimal
    Private decNumberOfUnitsPurchased As Decimal
    Private strTaxIDOnBrokerage As String
    Private decTaxPaidOnBrokerage As Decimal
    Dim ObjTransactionLock As New Object
#End Region

#Region "Properties"

    Public Sub New(ByVal argAssetClassNumber As String, ByVal argActive As Boolean)
        MyBase.New(argAssetClassNumber, argActive)
        ' Created here so the ownership setters can add records without a null check;
        ' FinancialDerivative replaces it in its own constructor.
        colOwnershipRecord = New OwnershipRecord(Me)
    End Sub

    Public Property BrokerageFee() As Decimal
        Get
            Return decBrokerageFee
        End Get

        Set(ByVal Value As Decimal)
            decBrokerageFee = Value
        End Set
    End Property

    Overridable Property Code() As String
        Get
            Return strCode
        End Get

        Set(ByVal Value As String)
            ' Stored trimmed and upper-cased, so " abc " becomes "ABC" and case-sensitive
            ' comparisons such as the one in FinancialDerivative.AssociationsIDs match whatever
            ' case was typed. Assigning Nothing throws.
            strCode = Value.Trim.ToUpper
        End Set
    End Property


    Public Property ExchangeID() As String
        Get
            Return strExchangeID
        End Get

        Set(ByVal Value As String)
            strExchangeID = Value
        End Set
    End Property


    Public Property Listed() As Boolean
        Get
            Return blnListed
        End Get

        Set(ByVal Value As Boolean)
            blnListed = Value
        End Set
    End Property

    Overridable Property NumberOfUnitsPurchased() As Decimal
        Get
            ' Reads pass through Utilities.Minimize, while the setter stores the value exactly as
            ' given.
            Return Utilities.Minimize(decNumberOfUnitsPurchased)
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsPurchased = Value
        End Set
    End Property


    Public Property OwnershipRecord() As OwnershipRecord
        Get
            Return colOwnershipRecord
        End Get
        Set(ByVal Value As OwnershipRecord)
            colOwnershipRecord = Value
        End Set
    End Property

    Overridable Property CostBasePerUnit() As Decimal
        Get
            Return decCostBasePerUnit
        End Get
        Set(ByVal Value As Decimal)
            decCostBasePerUnit = Value
        End Set
    End Property

    Overridable Property NumberOfUnitsOwned(ByVal argDate As Date) As Decimal
        Get
            'Returns the most recent record up to (and including) the argument date
            If colOwnershipRecord Is Nothing Then
                Return 0
            End If
            If colOwnershipRecord.Records.Values.Count = 0 Then
                Return 0
            Else
                ' Lookup example: with records on day 3 and day 10, a query for day 7 checks days
                ' 7, 6, 5 and 4, then returns the day-3 count. Keys must equal the probed date
                ' exactly, time of day included. The walk stops at CurrentEntity.DateFormed, so a
                ' date before any record, or before formation, returns 0.
                Dim dteCheck As Date = argDate
                While dteCheck >= CurrentEntity.DateFormed
                    If colOwnershipRecord.Records.ContainsKey(dteCheck) Then
                        Return Utilities.Minimize(CDec(colOwnershipRecord.Records.Item(dteCheck)))
                    Else
                        dteCheck = dteCheck.AddDays(-1)
                    End If
                End While
            End If
            Return 0
        End Get
        Set(ByVal Value As Decimal)
            'Updates all records after the argument date with the differences between existing records and the value assigned
            Dim decPreviousValue As Decimal = Me.NumberOfUnitsOwned(argDate)
            ' The previous count is read before this write, so the delta reflects the old history.
            ' Example: with records day 1 = 100 and day 5 = 150, setting day 3 to 120 reads 100,
            ' stores day 3, and then adds 20 to day 5, making it 170.
            colOwnershipRecord.Add(argDate, Value)
            ' Keys are copied first because assigning to Records.Item while enumerating
            ' Records.Keys would make the Hashtable enumerator throw.
            Dim arlKeys As ArrayList = New ArrayList(colOwnershipRecord.Records.Keys)
            Dim dteKey As Date
            For Each dteKey In arlKeys
                If dteKey > argDate Then
                    Dim decOldValue As Decimal = CType(colOwnershipRecord.Records.Item(dteKey), Decimal)
                    Dim decNewValue As Decimal = Value
                    Dim decMuliplier As Decimal = Value - decPreviousValue
                    colOwnershipRecord.Records.Item(dteKey) = CType(colOwnershipRecord.Records.Item(dteKey), Decimal) + decMuliplier
                End If
            Next
        End Set
    End Property


    ''' <summary>
    ''' Default property: the units owned on the date, as NumberOfUnitsOwned.
    ''' </summary>
    Default Public Property Item(ByVal argDate As Date) As Decimal
        Get
            Return NumberOfUnitsOwned(argDate)
        End Get
        Set(ByVal Value As Decimal)
            NumberOfUnitsOwned(argDate) = Value
        End Set
    End Property

    Public Property TaxIDOnBrokerage() As String
        Get
            Return strTaxIDOnBrokerage
        End Get

        Set(ByVal Value As String)
            strTaxIDOnBrokerage = Value
        End Set
    End Property

    Public Property TaxAmountPaidOnBrokerage() As Decimal
        Get
            Return decTaxPaidOnBrokerage
        End Get

        Set(ByVal Value As Decimal)
            decTaxPaidOnBrokerage = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts from the per-unit value at argStartDate. A FinancialStandard uses its total purchase
    ''' cost over units purchased when argStartDate is on or before its purchase date, and
    ''' GetValueOn(argStartDate).NewValue otherwise. A FinancialDerivative does the same with its
    ''' premium. Any other subtype starts from 0. On the first branch NumberOfUnitsPurchased must be
    ''' non-zero, since Decimal division by zero throws.
    ''' </summary>
    Public Function AdjustedStartingMarketValuePerUnit(ByVal argStartDate As Date, ByVal argEndDate As Date) As Decimal
        'This method calculates the market value per unit at the start date of the period in question, 
        'given market value per unit at the end date and the quantity at both dates
        Dim decStartingMarketValuePerAdjustedUnit As Decimal
        Dim dteDateFirstAcquired As Date
        If TypeOf Me Is FinancialStandard Then
            Dim objThis As FinancialStandard = DirectCast(Me, FinancialStandard)
            dteDateFirstAcquired = objThis.PurchaseDate
            If argStartDate <= dteDateFirstAcquired Then
                'Selling entire parcel on purchase day - just get value of parcel on that day
                decStartingMarketValuePerAdjustedUnit = objThis.TotalPurchaseCost / Me.NumberOfUnitsPurchased
            Else
                'Carried over from some time ago - get value off the first of this period
                decStartingMarketValuePerAdjustedUnit = GetValueOn(argStartDate).NewValue
            End If
        ElseIf TypeOf Me Is FinancialDerivative Then
            Dim objThis As FinancialDerivative = DirectCast(Me, FinancialDerivative)
            dteDateFirstAcquired = objThis.DateTakenOrWritten
            If argStartDate <= dteDateFirstAcquired Then
                'Selling entire parcel on purchase day - just get value of parcel on that day
                decStartingMarketValuePerAdjustedUnit = objThis.PremiumPaidOrReceived / Me.NumberOfUnitsPurchased
            Else
                'Carried over from some time ago - get value off the first of this period
                decStartingMarketValuePerAdjustedUnit = GetValueOn(argStartDate).NewValue
            End If
        End If

        Dim decCurrentAdjustedStartingValue As Decimal = decStartingMarketValuePerAdjustedUnit
        Dim dteKey As Date

        ' Every ownership date except the acquisition date is visited, whatever the period, in
        ' Hashtable order; the order only affects rounding because each step is a multiplication.
        ' A date is skipped when a sale record for this asset's class and code has an inner line
        ' for this asset on that same date, so a sale's drop in units does not rescale the value.
        For Each dteKey In Me.OwnershipRecord.Records.Keys
            If dteKey <> dteDateFirstAcquired Then
                'get whether the record has been sold 
                Dim blnSold As Boolean = False
                Dim objSaleRecord As SaleRecord
                Dim objSaleInnerLine As SaleRecordInnerLine
                For Each objSaleRecord In CurrentEntity.SaleRecordCollection.GetByAssetClassAndCode(Me.AssetClassNumber, Me.Code, True)
                    For Each objSaleInnerLine In objSaleRecord.InnerLines
                        If objSaleInnerLine.AssetID.Equals(Me.ID) Then
                            Dim dteDateThis As Date = objSaleRecord.SaleDate
                            If dteDateThis.Equals(dteKey) Then
                                blnSold = True
                                Exit For
                            End If
                        End If
                    Next
                    If blnSold = True Then
                        ' The inner Exit For leaves only the inner-line loop, so this second check
                        ' is what ends the sale-record loop.
                        Exit For
                    End If
                Next
                If Not blnSold Then
                    ' Both counts must be non-zero, which avoids dividing by zero and ignores
                    ' changes into or out of an empty holding. Example: 100 units the day before
                    ' and 200 on the key date turn a starting value of 2.00 into 1.00.
                    If Not Me.NumberOfUnitsOwned(dteKey) = 0 AndAlso Not Me.NumberOfUnitsOwned(dteKey.AddDays(-1)) = 0 Then
                        decCurrentAdjustedStartingValue = decCurrentAdjustedStartingValue * (Me.NumberOfUnitsOwned(dteKey.AddDays(-1)) / Me.NumberOfUnitsOwned(dteKey))
                    End If
                End If
            End If
        Next

        Return decCurrentAdjustedStartingValue
    End Function
#End Region

End Class

''' <summary>
''' Table of units owned per date for one asset, keyed by Date with Decimal values, which
''' FinancialBase.NumberOfUnitsOwned reads and updates.
''' </summary>
<Serializable()> Public Class OwnershipRecord

    Private strAssetID As String
    Private hshRecords As Hashtable
    Dim ObjTransactionLock As New Object
#Region "Properties"

    Public Property AssetID() As String
        Get
            Return strAssetID
        End Get

        Set(ByVal Value As String)
            strAssetID = Value
        End Set
    End Property

    Public Property Records() As Hashtable
        Get
            Return hshRecords
        End Get

        Set(ByVal Value As Hashtable)
            hshRecords = Value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Inserts or overwrites the count for the date, so adding the same date twice keeps the last
    ''' value. Later dates are not adjusted here; the NumberOfUnitsOwned setter does that.
    ''' </summary>
    Public Sub Add(ByVal ArgDate As Date, ByVal ArgNumberOwned As Decimal)
        Dim decOldNumber As Decimal = hshRecords.Item(ArgDate)
        Dim decNewNumber As Decimal = ArgNumberOwned
        If hshRecords.ContainsKey(ArgDate) Then
            hshRecords.Item(ArgDate) = ArgNumberOwned
        Else
            hshRecords.Add(ArgDate, ArgNumberOwned)
        End If
    End Sub

#End Region

    Public Sub New(ByVal ArgAsset As FinancialBase)
        AssetID = ArgAsset.ID
        Records = New Hashtable
    End Sub
    ''' <summary>
    ''' This overload is picked when the argument is statically a FinancialDerivative, and it does
    ''' the same work as the one above.
    ''' </summary>
    Public Sub New(ByVal ArgAsset As FinancialDerivative)
        AssetID = ArgAsset.ID
        Records = New Hashtable
    End Sub

End Class
