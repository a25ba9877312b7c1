Imports System.Collections

''' <summary>
''' Holdings of one code within one asset class. Units and value are worked out for whichever date
''' is asked.
''' </summary>
<Serializable()> Public Class FinancialBlock


#Region "Properties"
    Private colAssets As ArrayList

    Private strCode As String

    Private strClassName As String
    ''' <summary>
    ''' Backs both AssetClassNo and ClassNumber, so setting either changes the other.
    ''' </summary>
    Private strAssetClassNo As String

    Private decNoUnitsOwned As Decimal

    Private decNoUnitsPurchased As Decimal
#End Region

#Region "Constructors"

    ' ----------------------------------------------------------------
    Public Sub New()
        ' ----------------------------------------------------------------
        colAssets = New ArrayList
    End Sub


    ' ----------------------------------------------------------------
    Sub New(ByVal argAssets As ArrayList, ByVal argCode As String, ByVal argClassName As String, ByVal argClassNo As String, ByVal arggDate As DateTime)
        ' ----------------------------------------------------------------

        Assets = argAssets
        Code = argCode
        ClassName = argClassName
        AssetClassNo = argClassNo

    End Sub
#End Region

#Region "Methods"
    ' ----------------------------------------------------------------
    Property NumberOfUnitsPurchased() As Decimal
        Get
            ' Holds only what callers set. FinancialAssetHelper.FinancialBlock stores the
            ' purchased units summed over the block.
            Return decNoUnitsPurchased
        End Get
        Set(ByVal Value As Decimal)
            decNoUnitsPurchased = Value
        End Set
    End Property
    ' ----------------------------------------------------------------


    ' ----------------------------------------------------------------
    Default Public ReadOnly Property NumberOfUnitsOwned(ByVal argDate As DateTime) As Decimal
        ' ----------------------------------------------------------------
        Get
            ' This is the default property, so block(date) reads it. Any Cash entry returns
            ' exactly 1 regardless of the other assets. Otherwise units owned at argDate are
            ' summed, and an empty block gives 0. Every item must be a FinancialBase or the loop
            ' cast throws.
            Dim decNbOfUnitsOwned As Decimal = Decimal.Zero

            For Each objFinancial As FinancialBase In Assets

                If TypeOf objFinancial Is Cash Then
                    ' We have to create an entry differently to cash even though cash is a sort of financial asset too
                    Return Decimal.One

                Else

                    'Analyzes Traploop assets in the list
                    decNbOfUnitsOwned += objFinancial.NumberOfUnitsOwned(argDate)

                End If
            Next

            Return decNbOfUnitsOwned
        End Get
    End Property


    '
    ' ----------------------------------------------------------------
    Public ReadOnly Property Value(ByVal argAsAtDate As Date) As Decimal
        ' ----------------------------------------------------------------
        Get
            ' Assets without a price for the date are skipped. Cash adds its value as is, and
            ' others add units owned times price: 200 units at 3.50 plus cash of 1,000 gives
            ' 1,700.
            Dim decValue As Decimal = Decimal.Zero

            Try
                For Each objFinancial As FinancialBase In Assets

                    ' Verifies whether we have a price for a specific date in the past. 
                    If objFinancial.GetValueOn(argAsAtDate) Is Nothing Then
                        ' do nothing
                    ElseIf TypeOf objFinancial Is Cash Then
                        decValue += CType(objFinancial, Cash).GetValueOn(argAsAtDate).NewValue
                    Else
                        decValue += objFinancial.NumberOfUnitsOwned(argAsAtDate) * objFinancial.GetValueOn(argAsAtDate).NewValue
                    End If

                Next

            Catch ex As Exception
                ' Any exception from any asset is passed on to the caller, not a partial sum.
                Throw
            End Try

            Return decValue
        End Get

    End Property

    Public ReadOnly Property Fraction(ByVal argAssetID As String, ByVal argDate As Date) As Decimal
        Get
            Dim objOne As FinancialBase

            ' The asset is looked up in the whole entity, so Cash returns 1 even when it is not in
            ' this block.
            objOne = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(argAssetID), FinancialBase)

            ' Checks whether we have the same  ID requested
            If TypeOf objOne Is Cash Then
                ' We have to create an entry differently to cash even though cash is a sort of financial asset too
                Return Decimal.One
            Else

                For Each objFinancial As FinancialBase In Assets

                    If objFinancial.ID.Equals(objOne.ID) Then

                        Try
                            ' Share of the block's units: 30 owned out of 120 gives 0.25. When the
                            ' block owns zero units, the division throws DivideByZeroException and
                            ' 0 is returned. An asset not in the block also gives 0.
                            Return objOne.NumberOfUnitsOwned(argDate) / Me.NumberOfUnitsOwned(argDate)
                        Catch
                            Return Decimal.Zero
                        End Try

                    End If

                Next
            End If

            Return Decimal.Zero
        End Get
    End Property

    Public ReadOnly Property FirstPurchaseDate() As Date
        Get

            ' Date.MinValue means none found yet. An empty block, or one with neither standard nor
            ' derivative assets, returns Date.MinValue.
            Dim dteCurrent As Date = Date.MinValue

            For Each objFinancial As FinancialBase In Assets

                If TypeOf objFinancial Is FinancialStandard Then
                    If dteCurrent = Date.MinValue OrElse CType(objFinancial, FinancialStandard).PurchaseDate < dteCurrent Then
                        dteCurrent = CType(objFinancial, FinancialStandard).PurchaseDate
                    End If

                ElseIf TypeOf objFinancial Is FinancialDerivative Then
                    If dteCurrent = Date.MinValue OrElse CType(objFinancial, FinancialDerivative).DateTakenOrWritten < dteCurrent Then
                        dteCurrent = CType(objFinancial, FinancialDerivative).DateTakenOrWritten
                    End If
                End If

            Next

            Return dteCurrent
        End Get
    End Property

    ''' <summary>
    ''' Stores and returns the list itself, not a copy, so callers changing it change the block. The
    ''' constructor keeps the caller's list the same way.
    ''' </summary>
    Public Property Assets() As ArrayList
        Set(ByVal Value As ArrayList)
            colAssets = Value
        End Set
        Get
            Return colAssets
        End Get
    End Property


    Public ReadOnly Property AssetIDs() As ArrayList
        ' We create a list of assetid based on what is in the ARray List of Assets
        Get
            ' A new list each call, with IDs in the same order as Assets.
            Dim MYColl As New ArrayList

            For Each objAsset As Asset In Assets
                MYColl.Add(objAsset.ID)
            Next

            Return MYColl

        End Get
    End Property

    Public Property Code() As String
        Set(ByVal Value As String)
            strCode = Value
        End Set
        Get
            Return strCode
        End Get
    End Property


    Public Property AssetClassNo() As String
        Set(ByVal Value As String)
            strAssetClassNo = Value
        End Set
        Get
            Return strAssetClassNo
        End Get
    End Property

    Public ReadOnly Property ContainsAssetsListedOn(ByVal argExchange As Exchange) As Boolean
        Get
            For Each objFIB As FinancialBase In Assets
                ' True as soon as one asset has this exchange's ID. An empty block gives False.
                If objFIB.ExchangeID.Equals(argExchange.ID) Then
                    Return True
                End If
            Next

            Return False
        End Get
    End Property

    Public Property ClassName() As String
        Set(ByVal Value As String)
            strClassName = Value
        End Set
        Get
            Return strClassName
        End Get
    End Property

    Public Property ClassNumber() As String
        Set(ByVal Value As String)
            strAssetClassNo = Value
        End Set
        Get
            Return strAssetClassNo
        End Get
    End Property

    Public Sub Sort(Optional ByVal IComp As IComparer = Nothing)
        If IComp Is Nothing Then
            ' Without a comparer, each element's IComparable is used. Elements that do not
            ' implement it make ArrayList.Sort throw InvalidOperationException.
            Assets.Sort()
        Else
            Assets.Sort(IComp)
        End If
    End Sub


    Public Sub Add(ByVal argAsset As FinancialBase)
        ' Adds Asset into the array in memory
        Assets.Add(argAsset)

    End Sub

    ''' <summary>
    ''' The investor's share of the block's units, its cost and its market value on argDate, split
    ''' as AssetClass.InvestorShare does, over the assets the block holds.
    ''' </summary>
    Public Function InvestorOwnership(ByVal argInvestorID As String, ByVal argInvestorIDtoSplit As Hashtable, ByVal argDate As Date) As Decimal
        Return AssetClass.InvestorShare(Assets, argInvestorID, argInvestorIDtoSplit, argDate, "Ownership")
    End Function

    Public Function InvestorCost(ByVal argInvestorID As String, ByVal argInvestorIDtoSplit As Hashtable, ByVal argDate As Date) As Decimal
        Return AssetClass.InvestorShare(Assets, argInvestorID, argInvestorIDtoSplit, argDate, "Cost")
    End Function

    Public Function InvestorMarket(ByVal argInvestorID As String, ByVal argInvestorIDtoSplit As Hashtable, ByVal argDate As Date) As Decimal
        Return AssetClass.InvestorShare(Assets, argInvestorID, argInvestorIDtoSplit, argDate, "Market")
    End Function

    Public Overrides Function ToString() As String
        ' Returns Code, so controls that list blocks display the code.
        Return Code
    End Function


    ' ----------------------------------------------------------------
    ''' <summary>
    ''' Method used to gather objects part of the FinanciaBlock of a given date.
    ''' </summary>
    ''' <remarks>This method should be reviewed to remove unused complexity occuring from the logic and the assignment of properties which are date or other dependent.</remarks>
    Public Sub Gather(ByVal ArgDate As DateTime)
        ' ----------------------------------------------------------------
        Assets = New ArrayList
        Dim myAsset As Asset

        ' Rebuilds Assets from the entire entity instead of filtering the current list, so items
        ' added through Add or the constructor are dropped. Only FinancialStandard and
        ' FinancialDerivative items acquired on or before ArgDate and not Sold at ArgDate are
        ' kept.
        For Each myAsset In GlobalValues.CurrentEntity.AssetCollection.Items

            If TypeOf myAsset Is FinancialStandard Then

                ' Codes match ignoring case and outer spaces. The class number must equal
                ' ClassNumber as an exact string.
                If myAsset.AssetClassNumber.Equals(ClassNumber) And CType(myAsset, FinancialBase).Code.Trim.ToUpper.Equals(Me.Code.Trim.ToUpper) Then
                    ' only check is filtering by displayinstead of all codes
                    If CType(myAsset, FinancialStandard).PurchaseDate <= ArgDate AndAlso CType(myAsset, FinancialBase).Status(ArgDate) <> AssetStatus.Sold Then
                        Assets.Add(myAsset)
                    End If
                End If

            ElseIf TypeOf myAsset Is FinancialDerivative Then
                ' Object were are counting the shares.
                If myAsset.AssetClassNumber.Equals(ClassNumber) And CType(myAsset, FinancialBase).Code.Trim.ToUpper.Equals(Me.Code.Trim.ToUpper) Then
                    ' only check is filtering by displayinstead of all codes
                    If CType(myAsset, FinancialDerivative).DateTakenOrWritten <= ArgDate AndAlso CType(myAsset, FinancialBase).Status(ArgDate) <> AssetStatus.Sold Then
                        Assets.Add(myAsset)
                    End If
                End If
            End If

        Next

    End Sub


#End Region


End Class
