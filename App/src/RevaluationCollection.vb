''' <summary>
''' Holds one asset's revaluations keyed by revaluation date. There is at most one entry per date,
''' because AddRevaluation replaces any existing entry for that date.
''' </summary>
<Serializable()> Public Class RevaluationCollection

    ''' <summary>
    ''' Structure to store collection of revaluations '= Hashtable
    ''' </summary>
    ''' <remarks></remarks>
    Private hshTable As Hashtable
    ''' <summary>
    ''' The ID of the asset that revaluations relate to
    ''' </summary>
    ''' <remarks></remarks>
    Private strAssetID As String


    Private decOriginalPrice As Decimal
    Private ObjTransactionLock As New Object

    ReadOnly Property OriginalPrice() As Decimal
        Get
            Return decOriginalPrice
        End Get
    End Property
    Property AssetID() As String
        Get
            Return strAssetID
        End Get
        Set(ByVal Value As String)
            strAssetID = Value
            ' The constructor sets AssetID before it creates the table, so the table can still be
            ' Nothing here and the relinking has to be skipped.
            If hshTable IsNot Nothing Then
                Dim Rev As Revaluation
                'now make sure revaluation linked to asset too
                For Each Rev In hshTable.Values
                    Rev.AssetID = Value
                Next
            End If

        End Set
    End Property

    ''' <summary>
    ''' Rejects a revaluation dated before the asset's acquisition, purchase or contract start date,
    ''' or after now. A revaluation on a date already held replaces the earlier one.
    ''' </summary>
    Sub AddRevaluation(ByVal Rev As Revaluation)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' validation checks
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        If TypeOf Rev.Asset Is PhysicalAsset Then
            If Rev.RevaluationDate < CType(Rev.Asset, PhysicalAsset).AcquisitionDate Then
                Throw New Exception("Cannot add a revaluation for an Asset prior to Acqisition Date")
            End If
        End If
        If TypeOf Rev.Asset Is FinancialStandard Then
            If Rev.RevaluationDate < CType(Rev.Asset, FinancialStandard).PurchaseDate Then
                Throw New Exception("Cannot add a revaluation for an Asset prior to Acqisition Date")
            End If
        End If
        If TypeOf Rev.Asset Is FinancialDerivative Then
            If Rev.RevaluationDate < CType(Rev.Asset, FinancialDerivative).DateTakenOrWritten Then
                Throw New Exception("Cannot add a revaluation for an Asset prior to contract Start Date")
            End If
        End If

        ' Date.Now includes the time of day, so a revaluation dated today at midnight passes this
        ' check.
        If Rev.RevaluationDate > Date.Now Then
            Throw New Exception("Cannot add a Revaluation in the Future")
        End If
        'end of validation checks

        If hshTable.ContainsKey(Rev.RevaluationDate) Then hshTable.Remove(Rev.RevaluationDate)

        ' Any entry on this date was removed just above, so Add cannot fail on a duplicate key.
        hshTable.Add(Rev.RevaluationDate, Rev)

    End Sub

    ''' <summary>
    ''' Retrieves the revaluation as at the specified date, 
    ''' If the asset isn't owned at the time specified returns null
    ''' </summary>
    ''' <param name="D">Revaluation date</param>
    ''' <returns>Revaluation object, or 'Nothing'</returns>
    ''' <remarks></remarks>
    Function GetRevaluation(ByVal D As Date) As Revaluation


        ' If the asset ID is not found, a zero-value revaluation tied to the first asset in the
        ' collection is returned rather than Nothing.
        Dim Asset As Asset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(AssetID)
        If Asset Is Nothing Then
            Return New Revaluation(D, GlobalValues.CurrentEntity.AssetCollection.Items(0), 0, Nothing)
        End If
        Dim dteAquisitionDate As Date
        Dim strName As String
        If TypeOf (Asset) Is PhysicalAsset Then
            dteAquisitionDate = CType(Asset, PhysicalAsset).AcquisitionDate
            strName = CType(Asset, PhysicalAsset).ShortName
        ElseIf TypeOf (Asset) IsNot Cash Then
            If TypeOf (Asset) Is FinancialStandard Then
                dteAquisitionDate = CType(Asset, FinancialStandard).PurchaseDate
                strName = CType(Asset, FinancialBase).ShortName
            ElseIf TypeOf (Asset) Is FinancialDerivative Then

                dteAquisitionDate = CType(Asset, FinancialDerivative).DateTakenOrWritten
                strName = CType(Asset, FinancialBase).ShortName

            End If
        Else
            dteAquisitionDate = GlobalValues.CurrentEntity.DateFormed
            strName = "Cash"
        End If

        ' Steps back one day at a time and returns the latest revaluation on or before D. Keys
        ' must be date-only values, because a key with a time part never matches. Example: with
        ' entries on 1 Mar and 10 Mar, D = 15 Mar returns the 10 Mar entry after five steps.
        While D >= dteAquisitionDate
            If hshTable.ContainsKey(D) Then
                Return hshTable(D)
            End If
            D = D.AddDays(-1)
        End While

        'if it is not a fixed asset, there won't be a revaluation at every step so need to work back
        'through the revaluations to find the correct one

        If TypeOf (Asset) Is PhysicalAsset Then
            Dim Asset2 As PhysicalAsset = CType(Asset, PhysicalAsset)
            If D < Asset2.AcquisitionDate Then Return Nothing
            Return CType(Asset2.RevaluationCollection.GetAll()(0), Revaluation)
        ElseIf TypeOf (Asset) Is FinancialStandard Then
            Dim Asset2 As FinancialStandard = CType(Asset, FinancialStandard)
            If D < Asset2.PurchaseDate Then Return Nothing
            Return CType(Asset2.RevaluationCollection.GetAll()(0), Revaluation)
        ElseIf TypeOf (Asset) Is FinancialDerivative Then
            Dim Asset2 As FinancialDerivative = CType(Asset, FinancialDerivative)
            If D < Asset2.DateTakenOrWritten Then Return Nothing
            Return CType(Asset2.RevaluationCollection.GetAll()(0), Revaluation)
        End If
    End Function

    ''' <summary>
    ''' Returns the live table, so changes made by the caller alter this collection.
    ''' </summary>
    Function GetAll() As Hashtable

        Return hshTable

    End Function

    ''' <summary>
    ''' Removing a date that has no entry does nothing.
    ''' </summary>
    Sub Remove(ByVal ArgDate As Date)
        hshTable.Remove(ArgDate)
    End Sub

    ''' <summary>
    ''' Changes the purchase price by
    ''' - removing any revaluation from the Original Purchase Date
    ''' - setting the purchase price to ArgValue
    ''' - adding a new Revaluation for hte original Purchase Date
    ''' </summary>
    ''' <param name="ArgParcelValue">The new purchase price, if more than one asset in the collection, it is the parcel value</param>
    ''' <remarks></remarks>
    Sub AdjustPurchasePriceTo(ByVal ArgParcelValue As Decimal)

        ' For financial assets the stored value is the parcel total, and each revaluation holds a
        ' per-unit price. Example: 1000 for 200 units gives 5 per unit. Physical assets store the
        ' full price.
        decOriginalPrice = ArgParcelValue

        Dim Asset As Asset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(AssetID)
        If TypeOf (Asset) Is PhysicalAsset Then
            Dim Asset2 As PhysicalAsset = CType(Asset, PhysicalAsset)

            Remove(Asset2.AcquisitionDate)
            ' AddRevaluation still validates the date, so this throws if the acquisition date is
            ' in the future.
            AddRevaluation(New Revaluation(Asset2.AcquisitionDate, Asset, OriginalPrice, Nothing))

        ElseIf TypeOf (Asset) Is FinancialStandard Then
            Dim Asset2 As FinancialStandard = CType(Asset, FinancialStandard)
            Try
                Remove(Asset2.PurchaseDate)
            Catch

            End Try

            ' Zero units purchased makes this Decimal division throw DivideByZeroException.
            AddRevaluation(New Revaluation(Asset2.PurchaseDate, Asset, OriginalPrice / Asset2.NumberOfUnitsPurchased, Nothing))

        ElseIf TypeOf (Asset) Is FinancialDerivative Then
            Dim Asset2 As FinancialDerivative = CType(Asset, FinancialDerivative)
            Try
                Remove(Asset2.DateTakenOrWritten)
            Catch

            End Try
            AddRevaluation(New Revaluation(Asset2.DateTakenOrWritten, Asset, OriginalPrice / Asset2.NumberOfUnitsPurchased, Nothing))

        End If


    End Sub

    ''' <summary>
    ''' Gets the most recent revaluation object without reference to asset aquisition date, but based on current asset values and revaluations as at today
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property MostRecent() As Revaluation
        Get
            ' Ignores the acquisition date and walks back from today to the entity's formation
            ' date. The Hashtable indexer returns Nothing for a missing key, so absent days do not
            ' throw. Returns Nothing if no entry is found in that range.
            Dim D As Date = Today.Date
            While D >= CurrentEntity.DateFormed
                If hshTable(D) IsNot Nothing AndAlso hshTable(D).GetType Is GetType(Revaluation) Then
                    Return CType(hshTable(D), Revaluation)
                End If
                D = D.AddDays(-1)
            End While
            'we should never get here as all assets should have a revaluaton for their acqisition date. and now for the entity's start date
            'althoguh am not sure that the asset revaluation exists if asset bought before fund formed????
            Return Nothing
        End Get

    End Property

    ''' <summary>
    ''' AssetID is assigned before the table exists, so the setter's relink loop is skipped here.
    ''' </summary>
    Public Sub New(ByVal argAsset As Asset)
        AssetID = argAsset.ID
        hshTable = New Hashtable
    End Sub

End Class
