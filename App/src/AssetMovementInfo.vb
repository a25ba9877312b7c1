Option Explicit On
Imports System.Data.Common
Imports System.Collections.Generic

''' <summary>
''' Builds the asset movement report dataset. All state is Shared and is reset at the start of
''' CreateDataSet, so only one report can be built at a time. Every private helper depends on
''' ReportStartDate, ReportEndDate and ColAssetsInOrder from the current CreateDataSet call.
''' </summary>
Public Class AssetMovementInfo


#Region "Report Number Collection Hashtables"

    'hash tables to reduce the number of trips to the database to look up data
    'that is common to many rows
    Private Shared ReportEndDate As Date
    Private Shared ReportStartDate As Date
    ''' <summary>
    ''' Holds the selected assets after GroupToFinancialBlocks has run. Every class and block total
    ''' below is summed over this list, so it must be filled before any helper is called.
    ''' </summary>
    Private Shared ColAssetsInOrder As ArrayList

    ''' <summary>
    ''' These caches hold results for the current report. Block keys are the class number followed
    ''' by the code, for example class "100" with code "ABC" gives "100ABC". Class keys are the
    ''' class number alone. Once a key is stored, later rows get the first result and nothing is
    ''' recomputed.
    ''' </summary>
    Private Shared hshOpeningBalanceQuantitiesForBlocks As Hashtable

    Private Shared hshOpeningBalanceCostsForBlocks As Hashtable
    Private Shared hshOpeningBalanceCostsForClasses As Hashtable

    Private Shared hshNumberOwnedInBlocks As Hashtable

    Private Shared hshAdditionsToBlockQty As Hashtable
    Private Shared hshAdditionsToBlockCost As Hashtable
    Private Shared hshAdditionsToClassCost As Hashtable
    ''' <summary>
    ''' A value of zero here means "not yet computed", so a report whose additions total exactly
    ''' zero recomputes it on every call.
    ''' </summary>
    Private Shared decAdditionsFullCost As Decimal

    Private Shared hshSalesClassQty As Hashtable
    Private Shared hshSalesBlockCosts, hshSalesClassCosts As Hashtable
    Private Shared hshSalesBlockProfit, hshSalesClassProfit As Hashtable

    Private Shared hshClosingBalanceQuantitiesForBlocks As Hashtable
    Private Shared hshClosingBalanceQuantitiesForClasses As Hashtable
    Private Shared hshClosingBalanceCostForBlocks As Hashtable
    Private Shared hshClosingBalanceCostForClasses As Hashtable
    Private Shared hshClosingBalanceMarketForBlocks As Hashtable
    Private Shared hshClosingBalanceMarketForClasses As Hashtable

#End Region

    ''' <summary>
    ''' Selects the assets for the requested type and class, groups financial assets into blocks,
    ''' and writes one row per asset. Active bank accounts are added as rows when cash is included,
    ''' and every row then gets the full-portfolio totals. An asset type other than ALL, FIN or PHY
    ''' selects no assets, so only bank rows, if any, are produced.
    ''' </summary>
    Public Shared Function CreateDataSet( _
        ByVal ArgAssetTypeCode As String, _
        ByVal ArgAssetClassCode As String, _
        ByVal ArgIncludeCash As Boolean, _
        ByVal ArgReportStartDate As Date, _
        ByVal ArgReportEndDate As Date, _
        ByRef ArgRef As FrmReportProgress, _
        ByVal ArgInclNotes As Boolean, _
        ByVal ArgEntity As Entity _
    ) As AssetMovementSet

        'initialise hashtables
        AssetMovementInfo.hshOpeningBalanceQuantitiesForBlocks = New Hashtable
        AssetMovementInfo.hshOpeningBalanceCostsForBlocks = New Hashtable
        AssetMovementInfo.hshOpeningBalanceCostsForClasses = New Hashtable

        AssetMovementInfo.hshNumberOwnedInBlocks = New Hashtable

        AssetMovementInfo.hshAdditionsToBlockQty = New Hashtable
        AssetMovementInfo.hshAdditionsToBlockCost = New Hashtable
        AssetMovementInfo.hshAdditionsToClassCost = New Hashtable
        AssetMovementInfo.decAdditionsFullCost = 0

        AssetMovementInfo.hshSalesClassQty = New Hashtable
        AssetMovementInfo.hshSalesBlockCosts = New Hashtable
        AssetMovementInfo.hshSalesClassCosts = New Hashtable
        AssetMovementInfo.hshSalesBlockProfit = New Hashtable
        AssetMovementInfo.hshSalesClassProfit = New Hashtable

        AssetMovementInfo.hshClosingBalanceQuantitiesForBlocks = New Hashtable
        AssetMovementInfo.hshClosingBalanceQuantitiesForClasses = New Hashtable
        AssetMovementInfo.hshClosingBalanceCostForBlocks = New Hashtable
        AssetMovementInfo.hshClosingBalanceCostForClasses = New Hashtable
        AssetMovementInfo.hshClosingBalanceMarketForBlocks = New Hashtable
        AssetMovementInfo.hshClosingBalanceMarketForClasses = New Hashtable


        Dim ColAssets As ArrayList
        Dim ColAssetsToDo As New ArrayList
        Dim BlnIncludeAsset As Boolean

        AssetMovementInfo.ReportStartDate = ArgReportStartDate
        AssetMovementInfo.ReportEndDate = ArgReportEndDate

        'Set up the dataset and tables that we are going to work with

        'datasets
        Dim DatAssetMovement As AssetMovementSet

        'data rows
        Dim RowAst As DataRow

        ArgRef.UpdateSetMessage("Retrieving Information")

        'Retrieve the Asset objects that link in with the selected asset ID

        'get all the assets of the correct type(s) at the end of the selected period
        Dim StrAssetTypeCode As String = ArgAssetTypeCode.ToUpper.Trim

        ' An asset counts if it existed by the report end date. Purchase, take or acquisition
        ' dates on or before the end date qualify. Nothing here excludes an asset sold before the
        ' start date.
        If StrAssetTypeCode = "ALL" Then

            'add check to see if acquisition date < period end, or sale date > period end
            'gets everything acquired before the end of the current time interval,
            'that has been sold since the end of that time interval

            For Each AssetObject As Asset In ArgEntity.AssetCollection.Items
                BlnIncludeAsset = False

                ' Anything that is not a FinancialBase is cast to PhysicalAsset, so any other
                ' Asset subtype in the collection would fail that cast.
                If TypeOf (AssetObject) Is FinancialBase Then
                    If TypeOf AssetObject Is Cash Then
                        'cash - always add 
                        If ArgIncludeCash Then
                            BlnIncludeAsset = True
                        End If
                    ElseIf TypeOf (AssetObject) Is FinancialStandard Then
                        'Not cash, so must have a purchase date
                        If DirectCast(AssetObject, FinancialStandard).PurchaseDate <= AssetMovementInfo.ReportEndDate Then
                            BlnIncludeAsset = True
                        End If
                    ElseIf TypeOf (AssetObject) Is FinancialDerivative Then
                        ' Only derivatives with the Take action are included. Written derivatives
                        ' are never selected, whatever their date.
                        If DirectCast(AssetObject, FinancialDerivative).DateTakenOrWritten <= AssetMovementInfo.ReportEndDate AndAlso _
                        DirectCast(AssetObject, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then BlnIncludeAsset = True
                    End If
                Else
                    ' Physical assets are only added through a master. A non-master asset gets in
                    ' only as an item of its master's AllImprovements, listed right after the
                    ' master so improvements follow their master in the report.
                    If DirectCast(AssetObject, PhysicalAsset).AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                        If DirectCast(AssetObject, PhysicalAsset).IsMaster Then
                            ColAssetsToDo.Add(AssetObject)
                            For Each PhysicalImproveObject As PhysicalAsset In DirectCast(AssetObject, PhysicalAsset).AllImprovements
                                If PhysicalImproveObject.AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                                    ColAssetsToDo.Add(PhysicalImproveObject)
                                End If
                            Next
                        End If
                    Else
                        'if it was acquired after the end date but had any improvements
                        If DirectCast(AssetObject, PhysicalAsset).IsMaster Then
                            ' A master acquired after the end date is left out, but any of its
                            ' improvements acquired by the end date are still reported, without
                            ' the master row.
                            For Each PhysicalImproveObject As PhysicalAsset In DirectCast(AssetObject, PhysicalAsset).AllImprovements
                                If PhysicalImproveObject.AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                                    ColAssetsToDo.Add(PhysicalImproveObject)
                                End If
                            Next
                        End If
                    End If
                End If

                If BlnIncludeAsset Then
                    ColAssetsToDo.Add(AssetObject)
                End If
            Next

        ElseIf StrAssetTypeCode = "FIN" Then

            Dim StrAssetClassNumber As String = ArgAssetClassCode.Trim.ToUpper
            If StrAssetClassNumber = "ALL" Then

                For Each AssetObject As Asset In ArgEntity.AssetCollection.Items

                    BlnIncludeAsset = False

                    If TypeOf (AssetObject) Is FinancialBase Then
                        If TypeOf AssetObject Is Cash Then
                            'cash - always add 
                            If ArgIncludeCash Then
                                BlnIncludeAsset = True
                            End If
                        ElseIf TypeOf (AssetObject) Is FinancialStandard Then
                            'Not cash, so must have a purchase date
                            If DirectCast(AssetObject, FinancialStandard).PurchaseDate <= AssetMovementInfo.ReportEndDate Then
                                BlnIncludeAsset = True
                            End If
                        Else

                            ' In the FIN branches, any FinancialBase that is neither Cash nor
                            ' FinancialStandard is assumed to be a FinancialDerivative and is cast
                            ' to it.
                            If DirectCast(AssetObject, FinancialDerivative).DateTakenOrWritten <= AssetMovementInfo.ReportEndDate AndAlso _
                            DirectCast(AssetObject, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                                If DirectCast(AssetObject, FinancialDerivative).DateTakenOrWritten <= AssetMovementInfo.ReportEndDate Then
                                    BlnIncludeAsset = True
                                End If
                            End If

                        End If

                        If BlnIncludeAsset Then
                            ColAssetsToDo.Add(AssetObject)
                        End If

                    End If
                Next

            Else
                'gets only the asset for the assettype and assetcode as indicated
                'specifically to the end of the corresponding window
                For Each AssetObject As Asset In ArgEntity.AssetCollection.Items

                    ' The class code is compared exactly as passed, with no trim or case change,
                    ' unlike the "ALL" test above.
                    If AssetObject.AssetClassNumber = ArgAssetClassCode Then

                        BlnIncludeAsset = False

                        If TypeOf (AssetObject) Is FinancialBase Then
                            If TypeOf AssetObject Is Cash Then
                                'cash - always add 
                                If ArgIncludeCash Then
                                    BlnIncludeAsset = True
                                End If
                            ElseIf TypeOf (AssetObject) Is FinancialStandard Then
                                'Not cash, so must have a purchase date
                                If DirectCast(AssetObject, FinancialStandard).PurchaseDate <= AssetMovementInfo.ReportEndDate Then
                                    BlnIncludeAsset = True
                                End If
                            Else
                                'if it is a deriv, then it must have been taken on or before the report end date
                                If DirectCast(AssetObject, FinancialDerivative).DateTakenOrWritten <= AssetMovementInfo.ReportEndDate AndAlso _
                                DirectCast(AssetObject, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                                    If DirectCast(AssetObject, FinancialDerivative).DateTakenOrWritten <= AssetMovementInfo.ReportEndDate Then
                                        BlnIncludeAsset = True
                                    End If
                                End If
                            End If

                            If BlnIncludeAsset Then
                                ColAssetsToDo.Add(AssetObject)
                            End If

                        End If
                    End If

                Next

            End If

        ElseIf StrAssetTypeCode = "PHY" Then

            ' Unlike the FIN branch, a class code other than "ALL" here also filters on the
            ' asset's class. Only PhysicalAsset items are considered.
            Dim StrAssetClassNumber As String = ArgAssetClassCode.Trim.ToUpper
            If StrAssetClassNumber = "ALL" Then

                For Each AssetObject As Asset In ArgEntity.AssetCollection.Items

                    If TypeOf AssetObject Is PhysicalAsset Then
                        If DirectCast(AssetObject, PhysicalAsset).AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                            'get the entire imp tree for all assets acquired before the end date of the report
                            'the order of retrieved from the imp tree shows up which things should be taken into account during the year for that master asset

                            If DirectCast(AssetObject, PhysicalAsset).IsMaster Then

                                ColAssetsToDo.Add(AssetObject)
                                For Each PhysicalImproveObject As PhysicalAsset In DirectCast(AssetObject, PhysicalAsset).AllImprovements
                                    If PhysicalImproveObject.AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                                        ColAssetsToDo.Add(PhysicalImproveObject)
                                    End If
                                Next

                            End If
                        Else
                            'if it was acquired after the end date but had any improvements
                            If DirectCast(AssetObject, PhysicalAsset).IsMaster Then
                                For Each PhysicalImproveObject As PhysicalAsset In DirectCast(AssetObject, PhysicalAsset).AllImprovements
                                    If PhysicalImproveObject.AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                                        ColAssetsToDo.Add(PhysicalImproveObject)
                                    End If
                                Next
                            End If

                        End If
                    End If
                Next

            Else

                'gets only the desired
                For Each AssetObject As Asset In ArgEntity.AssetCollection.Items

                    If AssetObject.AssetClassNumber = ArgAssetClassCode Then

                        If TypeOf AssetObject Is PhysicalAsset Then
                            If DirectCast(AssetObject, PhysicalAsset).AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                                'get the entire imp tree for all assets acquired before the end date of the report
                                'the order of retrieved from the imp tree shows up which things should be taken into account during the year for that master asset

                                If DirectCast(AssetObject, PhysicalAsset).IsMaster Then

                                    ColAssetsToDo.Add(AssetObject)
                                    For Each PhysicalImproveObject As PhysicalAsset In DirectCast(AssetObject, PhysicalAsset).AllImprovements
                                        If PhysicalImproveObject.AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                                            ColAssetsToDo.Add(PhysicalImproveObject)
                                        End If
                                    Next

                                End If
                            Else
                                'if it was acquired after the end date but had any improvements
                                If DirectCast(AssetObject, PhysicalAsset).IsMaster Then
                                    For Each PhysicalImproveObject As PhysicalAsset In DirectCast(AssetObject, PhysicalAsset).AllImprovements
                                        If PhysicalImproveObject.AcquisitionDate <= AssetMovementInfo.ReportEndDate Then
                                            ColAssetsToDo.Add(PhysicalImproveObject)
                                        End If
                                    Next
                                End If

                            End If
                        End If
                    End If
                Next

            End If

        End If


        'initialise the dataset that we are going to populate
        DatAssetMovement = New AssetMovementSet
        ' Grouping must come before ColAssetsInOrder is set, because the block and class helpers
        ' read this grouped order.
        ColAssets = AssetMovementInfo.GroupToFinancialBlocks(ColAssetsToDo)
        ColAssetsInOrder = New ArrayList
        ColAssetsInOrder.AddRange(ColAssets)
        ' The progress maximum is four steps more than the number of asset rows processed in the
        ' loop below.
        ArgRef.UpdateSetMaxValue(ColAssets.Count + 4)

        For Each AssetObject As Asset In ColAssets

            ArgRef.UpdateSetProgress(AssetObject.ToString)

            RowAst = DatAssetMovement.Tables("AssetTable").NewRow
            ' Cash is excluded here, so every row built in this branch is a non-cash financial
            ' asset. Bank balances are added later by InsertCashInformation.
            If TypeOf AssetObject Is FinancialBase AndAlso Not TypeOf AssetObject Is Cash Then

                Dim FB As FinancialBase = DirectCast(AssetObject, FinancialBase)

                RowAst("AssetName") = AssetObject.ToString
                If ArgInclNotes Then
                    Try
                        ' If the account cannot be found, or reading its note fails, the name is
                        ' kept without notes and the row is still written.
                        Dim NoteAccount As Account = ArgEntity.AccountCollection.GetAccount(FB.AccountNumber)
                        RowAst("AssetName") = RowAst("AssetName").ToString + NoteAccount.NoteToString
                    Catch
                    End Try
                End If
                RowAst("AssetCode") = FB.Code
                RowAst("AssetClassNumber") = FB.AssetClassNumber
                RowAst("AssetClassName") = ArgEntity.AssetClassCollection.GetByTypeNumber(FB.AssetClassNumber).Name
                RowAst("Descriptor") = FB.ShortName + " (" + FB.Code + ")"

                'get the revaluation and financial block info for the blocks
                With RowAst

                    ' The block is looked up as at the report end date. It is the block that the
                    ' opening and additions block figures are computed from and cached under.
                    Dim FXFB As FinancialBlock = FinancialAssetHelper.FinancialBlock(FB.AssetClassNumber, FB.Code, AssetMovementInfo.ReportEndDate, Nothing)
                    .Item("OpeningBalanceAssetQty") = FB(AssetMovementInfo.ReportStartDate)
                    .Item("OpeningBalanceBlockQty") = AssetMovementInfo.OpeningBalanceQuantity(FXFB)

                    Dim CurrentCost As Decimal
                    If TypeOf FB Is Cash Then
                        CurrentCost = DirectCast(FB, Cash)(AssetMovementInfo.ReportStartDate)
                    Else
                        CurrentCost = ArgEntity.AccountCollection.GetAccount(FB.AccountNumber).BalanceOn(AssetMovementInfo.ReportStartDate, True)
                    End If

                    .Item("OpeningBalanceAssetCost") = Utilities.FormatAsLocalCurrency(CurrentCost, 2)
                    .Item("OpeningBalanceBlockCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.OpeningBalanceBlockCost(FXFB, ArgEntity), 2)
                    .Item("OpeningBalanceClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.OpeningBalanceClassCost(FB.AssetClassNumber, ArgEntity), 2)
                    .Item("AssetBlockGrp") = "Total " & FB.Code & ":"

                    If Not TypeOf FB Is Cash Then

                        Dim TransactionDate As Date
                        If TypeOf FB Is FinancialStandard Then
                            TransactionDate = DirectCast(FB, FinancialStandard).PurchaseDate
                        ElseIf TypeOf FB Is FinancialDerivative Then
                            TransactionDate = DirectCast(FB, FinancialDerivative).DateTakenOrWritten
                        End If

                        ' A purchase or take dated exactly on the start date counts in the opening
                        ' balance, not as an addition. An asset with neither date keeps Date's
                        ' default value and is never an addition. The block, class and full
                        ' figures are the same in both branches; only the asset-level figures
                        ' differ.
                        If TransactionDate > AssetMovementInfo.ReportStartDate Then

                            .Item("AdditionsAssetQty") = FB.NumberOfUnitsPurchased
                            .Item("AdditionsAssetCost") = _
                            Utilities.FormatAsLocalCurrency(ArgEntity.AccountCollection.GetAccount(FB.AccountNumber).BalanceOn(TransactionDate, True), 2)
                            .Item("AdditionsBlockQty") = AssetMovementInfo.AdditionsBlockQty(FXFB)
                            .Item("AdditionsBlockCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsBlockCost(FXFB, ArgEntity), 2)
                            .Item("AdditionsClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsClassCost(FB.AssetClassNumber, ArgEntity), 2)
                            .Item("AdditionsFullCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsFullCost(ArgEntity), 2)

                        Else
                            .Item("AdditionsAssetQty") = 0
                            .Item("AdditionsAssetCost") = Utilities.FormatAsLocalCurrency(0, 2)
                            .Item("AdditionsBlockQty") = AssetMovementInfo.AdditionsBlockQty(FXFB)
                            .Item("AdditionsBlockCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsBlockCost(FXFB, ArgEntity), 2)
                            .Item("AdditionsClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsClassCost(FB.AssetClassNumber, ArgEntity), 2)
                            .Item("AdditionsFullCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsFullCost(ArgEntity), 2)
                        End If

                    Else
                        .Item("AdditionsAssetQty") = 0
                        .Item("AdditionsAssetCost") = Utilities.FormatAsLocalCurrency(DirectCast(FB, Cash)(AssetMovementInfo.ReportEndDate) - DirectCast(FB, Cash)(AssetMovementInfo.ReportStartDate), 2)
                        .Item("AdditionsBlockQty") = AssetMovementInfo.AdditionsBlockQty(FXFB)
                        .Item("AdditionsBlockCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsBlockCost(FXFB, ArgEntity), 2)
                        .Item("AdditionsClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsClassCost(FB.AssetClassNumber, ArgEntity), 2)
                        .Item("AdditionsFullCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsFullCost(ArgEntity), 2)
                    End If

                    .Item("SalesAssetQty") = AssetMovementInfo.SalesAssetQty(FB.AssetClassNumber, FB.ID, ArgEntity)
                    .Item("SalesBlockQty") = AssetMovementInfo.SalesBlockQty(FB.ID, ArgEntity)
                    .Item("SalesClassQty") = AssetMovementInfo.SalesClassQty(FB.AssetClassNumber, ArgEntity)

                    ' The asset's sale cost is units sold times its current cost base per unit.
                    ' The block and class sale costs use the cost base stored on each sale line,
                    ' so asset figures need not add up to the block figure.
                    .Item("SalesAssetCost") = Utilities.FormatAsLocalCurrency(CDec(.Item("SalesAssetQty")) * FB.CostBasePerUnit, 2)
                    .Item("SalesBlockCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesBlockCost(FB.AssetClassNumber, FB.Code, ArgEntity), 2)
                    .Item("SalesClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesClassCost(FB.AssetClassNumber, ArgEntity), 2)

                    .Item("SalesAssetProfit") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesAssetProfit(FB.AssetClassNumber, FB.ID, ArgEntity), 2)
                    .Item("SalesBlockProfit") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesBlockProfit(FB.AssetClassNumber, FB.Code, ArgEntity), 2)
                    .Item("SalesClassProfit") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesClassProfit(FB.AssetClassNumber, ArgEntity), 2)

                    .Item("ClosingBalanceAssetQty") = FB(AssetMovementInfo.ReportEndDate)
                    .Item("ClosingBalanceBlockQty") = AssetMovementInfo.ClosingBalanceBlockQty(FB.AssetClassNumber, FB.Code)
                    .Item("ClosingBalanceClassQty") = AssetMovementInfo.ClosingBalanceClassQty(FB.AssetClassNumber)

                    ' Closing cost is the cost base per unit times the units held at the end date.
                    ' For example, 200 units at 1.50 gives 300.00.
                    .Item("ClosingBalanceAssetCost") = Utilities.FormatAsLocalCurrency(FB.CostBasePerUnit * FB(AssetMovementInfo.ReportEndDate), 2)
                    If TypeOf FB Is Cash Then
                        .Item("ClosingBalanceAssetCost") = Utilities.FormatAsLocalCurrency(DirectCast(FB, Cash)(AssetMovementInfo.ReportEndDate), 2)
                    End If
                    .Item("ClosingBalanceBlockCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.ClosingBalanceBlockCost(FB.AssetClassNumber, FB.Code), 2)
                    .Item("ClosingBalanceClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.ClosingBalanceClassCost(FB.AssetClassNumber), 2)

                    ' Market value is the units held at the end date times the NewValue of the
                    ' revaluation found for the end date. A revaluation must be returned for that
                    ' date.
                    .Item("ClosingBalanceAssetMarket") = Utilities.FormatAsLocalCurrency(FB(AssetMovementInfo.ReportEndDate) * FB.RevaluationCollection.GetRevaluation(AssetMovementInfo.ReportEndDate).NewValue, 2)
                    If TypeOf FB Is Cash Then
                        .Item("ClosingBalanceAssetMarket") = Utilities.FormatAsLocalCurrency(DirectCast(FB, Cash)(AssetMovementInfo.ReportEndDate), 2)
                    End If
                    .Item("ClosingBalanceBlockMarket") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.ClosingBalanceBlockMarket(FB.AssetClassNumber, FB.Code), 2)
                    .Item("ClosingBalanceClassMarket") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.ClosingBalanceClassMarket(FB.AssetClassNumber), 2)

                End With

                DatAssetMovement.Tables("AssetTable").Rows.Add(RowAst)
                DatAssetMovement.AcceptChanges()


            ElseIf TypeOf AssetObject Is PhysicalAsset Then

                Dim PA As PhysicalAsset = DirectCast(AssetObject, PhysicalAsset)

                RowAst("AssetName") = PA.ShortName
                If ArgInclNotes Then
                    Try
                        Dim NoteAccount As Account = ArgEntity.AccountCollection.GetAccount(PA.AccountNumber)
                        RowAst("AssetName") = RowAst("AssetName").ToString + NoteAccount.NoteToString
                    Catch
                    End Try
                End If

                RowAst("AssetCode") = ""
                RowAst("AssetClassNumber") = PA.AssetClassNumber
                RowAst("AssetClassName") = ArgEntity.AssetClassCollection.GetByTypeNumber(PA.AssetClassNumber).Name

                If PA.IsMaster Then
                    RowAst("Descriptor") = PA.ShortName
                Else
                    RowAst("Descriptor") = "     " & PA.ShortName
                End If

                'get the opening balance information
                Dim OpeningBalance As Decimal = 0
                ' A physical asset is always one unit. It is held at the start if acquired on or
                ' before the start date, and its opening cost is its value on that date.
                If PA.AcquisitionDate <= AssetMovementInfo.ReportStartDate Then
                    RowAst("OpeningBalanceAssetQty") = "1"

                    OpeningBalance = PA(AssetMovementInfo.ReportStartDate)

                    RowAst("OpeningBalanceAssetCost") = Utilities.FormatAsLocalCurrency(OpeningBalance, 2)
                Else
                    RowAst("OpeningBalanceAssetQty") = "0"
                    RowAst("OpeningBalanceAssetCost") = Utilities.FormatAsLocalCurrency(0, 2)
                End If

                RowAst("OpeningBalanceClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.OpeningBalanceClassCost(PA.AssetClassNumber, ArgEntity), 2)

                ' An asset acquired during the period counts as an addition at its full value at
                ' the end date. An older asset adds only the partial payments made within the
                ' period.
                If PA.AcquisitionDate > AssetMovementInfo.ReportStartDate Then

                    RowAst("AdditionsAssetQty") = "1"
                    RowAst("AdditionsAssetCost") = Utilities.FormatAsLocalCurrency(PA(AssetMovementInfo.ReportEndDate), 2)

                    RowAst("AdditionsClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsClassCost(PA.AssetClassNumber, ArgEntity), 2)
                    RowAst("AdditionsFullCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsFullCost(ArgEntity), 2)

                Else

                    Dim DecotherPayments As Decimal = 0
                    For Each PPayment As PartialPayment In PA.PartialPayments.FullTable.Values

                        ' The window excludes the start date and includes the end date. A payment
                        ' on the start date is part of the opening balance; one on the end date is
                        ' an addition.
                        If PPayment.PayDate > AssetMovementInfo.ReportStartDate AndAlso PPayment.PayDate <= AssetMovementInfo.ReportEndDate Then
                            DecotherPayments += PPayment.CapitalisedCostBase
                        End If
                    Next

                    RowAst("AdditionsAssetCost") = Utilities.FormatAsLocalCurrency(DecotherPayments, 2)
                    RowAst("AdditionsClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsClassCost(PA.AssetClassNumber, ArgEntity), 2)
                    RowAst("AdditionsFullCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsFullCost(ArgEntity), 2)

                    RowAst("AdditionsAssetQty") = "0"

                End If

                ' The class sale cost and class and asset profit are filled here, but no block
                ' figures are set for physical rows.
                RowAst("SalesAssetQty") = AssetMovementInfo.SalesAssetQty(PA.AssetClassNumber, PA.ID, ArgEntity)

                'this collects the cost of ALL same class sale records regardless of whether
                'they relate to this same asset
                RowAst("SalesClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesClassCost(PA.AssetClassNumber, ArgEntity), 2)

                'collect the profit from all same class sale records that relate to this
                'specific asset only
                RowAst("SalesAssetProfit") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesAssetProfit(PA.AssetClassNumber, PA.ID, ArgEntity), 2)

                'collect all same class sale records regardless of their relevance to this
                'specific asset
                RowAst("SalesClassProfit") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesClassProfit(PA.AssetClassNumber, ArgEntity), 2)

                ' A Date set to Nothing holds its default value, which marks an asset that has
                ' never been sold. A sale after the end date leaves the asset held at closing.
                If PA.SaleDate <> Nothing AndAlso PA.SaleDate <= AssetMovementInfo.ReportEndDate Then
                    'if the asset was sold on or before the end date of this report
                    RowAst("ClosingBalanceAssetQty") = "0"
                    RowAst("ClosingBalanceAssetCost") = Utilities.FormatAsLocalCurrency(0, 2)

                    ' When the asset is sold within or before the period, its whole cost base is
                    ' shown as the sale cost.
                    RowAst("SalesAssetCost") = Utilities.FormatAsLocalCurrency(PA.CostBase, 2)
                    RowAst("ClosingBalanceClassQty") = AssetMovementInfo.ClosingBalanceClassQty(PA.AssetClassNumber)

                Else
                    RowAst("ClosingBalanceAssetQty") = "1"
                    RowAst("ClosingBalanceAssetCost") = Utilities.FormatAsLocalCurrency(PA(AssetMovementInfo.ReportEndDate), 2)
                    RowAst("SalesAssetCost") = Utilities.FormatAsLocalCurrency(0, 2)
                    RowAst("ClosingBalanceClassQty") = AssetMovementInfo.ClosingBalanceClassQty(PA.AssetClassNumber)
                End If

                RowAst("ClosingBalanceClassCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.ClosingBalanceClassCost(PA.AssetClassNumber), 2)

                If PA.SaleDate = Nothing OrElse PA.SaleDate > AssetMovementInfo.ReportEndDate Then
                    ' A physical asset is one unit, so its market value is the revaluation's
                    ' NewValue itself, with no quantity multiplier.
                    RowAst("ClosingBalanceAssetMarket") = Utilities.FormatAsLocalCurrency(PA.RevaluationCollection.GetRevaluation(AssetMovementInfo.ReportEndDate).NewValue, 2)
                Else
                    RowAst("ClosingBalanceAssetMarket") = Utilities.FormatAsLocalCurrency(0, 2)
                End If

                RowAst("ClosingBalanceClassMarket") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.ClosingBalanceClassMarket(PA.AssetClassNumber), 2)

                DatAssetMovement.Tables("AssetTable").Rows.Add(RowAst)
                DatAssetMovement.AcceptChanges()


            End If

        Next

        ' Bank rows are added before the totals loop so that they also receive the full-portfolio
        ' totals.
        If ArgIncludeCash Then
            DatAssetMovement = AssetMovementInfo.InsertCashInformation(DatAssetMovement, ArgInclNotes, ArgEntity)
        End If

        '**********************
        'fill in the totals for each class
        '**********************
        For Each ast_row As DataRow In DatAssetMovement.Tables(0).Rows
            ' AddTotals changes the row in place. Each row gets the same full totals, because the
            ' class figures it sums are cached.
            ast_row = AssetMovementInfo.AddTotals(ast_row, ArgEntity)
        Next
        Return DatAssetMovement
    End Function

    Private Shared Function InsertCashInformation(ByVal ArgAssetMovement As AssetMovementSet, ByVal ArgInclNotes As Boolean, ByVal ArgEntity As Entity) As AssetMovementSet

        ' The block and class cash figures for every bank row come from this single Cash asset,
        ' found by its fixed ID. It must exist and be a Cash, or the cast or the GetValueOn calls
        ' fail.
        Dim CashAsset As Cash = DirectCast(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)

        For Each Bank As BankAccount In ArgEntity.BankAccountCollection.Items

            'create the row
            If Bank.IsActive Then
                Dim NewRow As DataRow = ArgAssetMovement.Tables(0).NewRow
                NewRow.Item("AssetName") = Bank.FinancialInstitution & vbCrLf & Bank.Name
                If ArgInclNotes Then
                    Try
                        Dim NoteAccount As Account = ArgEntity.AccountCollection.GetAccount(Bank.GLAccountNumber)
                        NewRow("AssetName") = NewRow("AssetName").ToString + NoteAccount.NoteToString
                    Catch
                    End Try
                End If
                NewRow.Item("AssetCode") = "Cash"
                ' Bank rows always use class "000" with the class name "Cash", whatever class the
                ' Cash asset has.
                NewRow.Item("AssetClassNumber") = "000"
                NewRow.Item("AssetClassName") = "Cash"

                NewRow.Item("Descriptor") = "Bank Account Information"

                ' A bank account is reported as a single unit, so all its quantities are fixed at
                ' 1 or 0.
                NewRow.Item("OpeningBalanceAssetQty") = "1"
                NewRow.Item("OpeningBalanceBlockQty") = "1"

                NewRow.Item("AssetBlockGrp") = "Total Bank:"

                NewRow.Item("OpeningBalanceAssetCost") = Utilities.FormatAsLocalCurrency(Bank(AssetMovementInfo.ReportStartDate), 2)

                ' If the Cash asset has no value on the start date, the opening block and class
                ' costs are left empty.
                If Not CashAsset.GetValueOn(AssetMovementInfo.ReportStartDate) Is Nothing Then
                    NewRow.Item("OpeningBalanceBlockCost") = Utilities.FormatAsLocalCurrency(CashAsset.GetValueOn(AssetMovementInfo.ReportStartDate).NewValue, 2)
                End If

                If Not CashAsset.GetValueOn(AssetMovementInfo.ReportStartDate) Is Nothing Then
                    NewRow.Item("OpeningBalanceClassCost") = Utilities.FormatAsLocalCurrency(CashAsset.GetValueOn(AssetMovementInfo.ReportStartDate).NewValue, 2)
                End If

                NewRow.Item("AdditionsAssetQty") = 0



                ' The addition is the net change in the bank balance over the period. For example,
                ' 5,000.00 at the start and 7,250.00 at the end gives 2,250.00, and a fall gives a
                ' negative addition.
                NewRow.Item("AdditionsAssetCost") = Utilities.FormatAsLocalCurrency(Bank(ReportEndDate) - Bank(AssetMovementInfo.ReportStartDate), 2)

                NewRow.Item("AdditionsBlockQty") = 0


                If Not CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate) Is Nothing Then
                    NewRow.Item("AdditionsBlockCost") = Utilities.FormatAsLocalCurrency(CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate).NewValue - CashAsset.GetValueOn(AssetMovementInfo.ReportStartDate).NewValue, 2)
                End If

                If Not CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate) Is Nothing Then
                    NewRow.Item("AdditionsClassCost") = Utilities.FormatAsLocalCurrency(CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate).NewValue - CashAsset.GetValueOn(AssetMovementInfo.ReportStartDate).NewValue, 2)
                End If

                NewRow.Item("AdditionsFullCost") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.AdditionsFullCost(ArgEntity), 2)

                NewRow.Item("SalesAssetQty") = 0
                NewRow.Item("SalesBlockQty") = 0
                NewRow.Item("SalesClassQty") = 0

                NewRow.Item("SalesAssetCost") = Utilities.FormatAsLocalCurrency(0, 2)
                NewRow.Item("SalesBlockCost") = Utilities.FormatAsLocalCurrency(0, 2)
                NewRow.Item("SalesClassCost") = Utilities.FormatAsLocalCurrency(0, 2)

                NewRow.Item("SalesAssetProfit") = Utilities.FormatAsLocalCurrency(0, 2)
                ' Block and class profit come from the Cash asset's sale records, while the
                ' asset-level sale figures are fixed at zero.
                NewRow.Item("SalesBlockProfit") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesBlockProfit(CashAsset.AssetClassNumber, CashAsset.Code, ArgEntity), 2)
                NewRow.Item("SalesClassProfit") = Utilities.FormatAsLocalCurrency(AssetMovementInfo.SalesClassProfit(CashAsset.AssetClassNumber, ArgEntity), 2)

                NewRow.Item("ClosingBalanceAssetQty") = 1
                NewRow.Item("ClosingBalanceBlockQty") = 1
                NewRow.Item("ClosingBalanceClassQty") = 1

                NewRow.Item("ClosingBalanceAssetCost") = Utilities.FormatAsLocalCurrency(Bank(AssetMovementInfo.ReportEndDate), 2)

                If Not CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate) Is Nothing Then
                    NewRow.Item("ClosingBalanceBlockCost") = Utilities.FormatAsLocalCurrency(CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate).NewValue, 2)
                End If

                If Not CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate) Is Nothing Then
                    NewRow.Item("ClosingBalanceClassCost") = Utilities.FormatAsLocalCurrency(CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate).NewValue, 2)
                End If

                NewRow.Item("ClosingBalanceAssetMarket") = Utilities.FormatAsLocalCurrency(Bank(AssetMovementInfo.ReportEndDate), 2)

                If Not CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate) Is Nothing Then
                    NewRow.Item("ClosingBalanceBlockMarket") = Utilities.FormatAsLocalCurrency(CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate).NewValue, 2)
                    NewRow.Item("ClosingBalanceClassMarket") = Utilities.FormatAsLocalCurrency(CashAsset.GetValueOn(AssetMovementInfo.ReportEndDate).NewValue, 2)
                End If

                ArgAssetMovement.Tables(0).Rows.Add(NewRow)
                ArgAssetMovement.AcceptChanges()


            End If

        Next

        Return ArgAssetMovement
    End Function

    ''' <summary>
    ''' Keeps physical assets where they are, and pulls every financial asset with the same class
    ''' and code next to the first member found. For example, A(X), P, B(Y), C(X) becomes A, C, P,
    ''' B. The result never holds the same financial asset twice.
    ''' </summary>
    Private Shared Function GroupToFinancialBlocks(ByVal ArgCollection As ArrayList) As ArrayList
        'finds all the financial bases in the fund and groups all the relevant ones together
        'as a block if they have the saem asset class and code

        Dim NewCollection As New ArrayList

        For Each AO As Asset In ArgCollection
            If TypeOf AO Is PhysicalAsset Then
                NewCollection.Add(AO)
            Else

                Dim FB1 As FinancialBase = DirectCast(AO, FinancialBase)

                If Not NewCollection.Contains(FB1) Then
                    For Each AO2 As Asset In ArgCollection
                        If TypeOf AO2 Is FinancialBase Then
                            ' The class number must match exactly, while the code is compared
                            ' trimmed and case-insensitive, so "abc " and "ABC" form one block.
                            If DirectCast(AO2, FinancialBase).AssetClassNumber.Equals(FB1.AssetClassNumber) And DirectCast(AO2, FinancialBase).Code.Trim.ToUpper.Equals(FB1.Code.Trim.ToUpper) Then
                                If Not NewCollection.Contains(AO2) Then
                                    NewCollection.Add(AO2)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next

        Return NewCollection
    End Function

    ''' <summary>
    ''' Sums the units held on the start date across the block's assets and caches the total under
    ''' class plus code.
    ''' </summary>
    Private Shared Function OpeningBalanceQuantity(ByVal ArgBlock As FinancialBlock) As Decimal

        'returns the opening balance quantity for this block.

        'If the block has not yet been generated, then it creates the opening balance
        'and adds it to the report hashtable of data calcuulated up to this point.
        'If the block is already known, then it simply retrieves the known block result
        'from the hash table

        If AssetMovementInfo.hshOpeningBalanceQuantitiesForBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return hshOpeningBalanceQuantitiesForBlocks(ArgBlock.ClassNumber & ArgBlock.Code)

        Else
            Dim DecRetVal As Decimal

            For Each AO2 As FinancialBase In ArgBlock.Assets
                DecRetVal = DecRetVal + AO2(AssetMovementInfo.ReportStartDate)
            Next

            AssetMovementInfo.hshOpeningBalanceQuantitiesForBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, DecRetVal)

            Return DecRetVal

        End If

    End Function

    ''' <summary>
    ''' Opening block cost sums each asset's opening cost. Cash uses its own value on the start
    ''' date, and other assets use their account balance on that date. The total is cached under
    ''' class plus code.
    ''' </summary>
    Private Shared Function OpeningBalanceBlockCost(ByVal ArgBlock As FinancialBlock, ByVal ArgEntity As Entity) As Decimal

        'returns the opening balance cost for this block.

        'If the block has not yet been generated, then it creates the opening balance
        'and adds it to the report hashtable of data calcuulated up to this point.
        'If the block is already known, then it simply retrieves the known block result
        'from the hash table

        If AssetMovementInfo.hshOpeningBalanceCostsForBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return hshOpeningBalanceCostsForBlocks(ArgBlock.ClassNumber & ArgBlock.Code)

        Else

            Dim DecTotal As Decimal = 0

            For Each AO As FinancialBase In ArgBlock.Assets

                If TypeOf AO Is Cash Then
                    DecTotal += DirectCast(AO, Cash)(ReportStartDate)
                Else
                    DecTotal += ArgEntity.AccountCollection.GetAccount(AO.AccountNumber).BalanceOn(ReportStartDate, True)
                End If
            Next

            AssetMovementInfo.hshOpeningBalanceCostsForBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, DecTotal)
            Return DecTotal

        End If
    End Function

    ''' <summary>
    ''' Opening class cost covers every asset of the class in ColAssetsInOrder, both financial and
    ''' physical, and is cached by class number.
    ''' </summary>
    Private Shared Function OpeningBalanceClassCost(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal
        'returns the opening balance cost for this class.

        'If the class cost has not yet been generated, then it creates the opening balance
        'and adds it to the report hashtable of data calcuulated up to this point.
        'If the class is already known, then it simply retrieves the known class result
        'from the hash table


        If AssetMovementInfo.hshOpeningBalanceCostsForClasses.ContainsKey(ArgClassNumber) Then
            Return hshOpeningBalanceCostsForClasses(ArgClassNumber)

        Else

            Dim DecTotal As Decimal = 0

            For Each AO As Asset In ColAssetsInOrder
                If AO.AssetClassNumber.Equals(ArgClassNumber) Then

                    If TypeOf AO Is FinancialBase Then
                        Dim FB As FinancialBase = DirectCast(AO, FinancialBase)

                        If TypeOf AO Is Cash Then
                            DecTotal += DirectCast(AO, Cash)(ReportStartDate)
                        Else
                            'Added to ensure that only non zero balance financial securities such
                            'that this report will reflect the true pattern of ownership

                            Dim TranDate As Date
                            If TypeOf FB Is FinancialStandard Then
                                TranDate = DirectCast(FB, FinancialStandard).PurchaseDate
                            ElseIf TypeOf FB Is FinancialDerivative Then
                                TranDate = DirectCast(FB, FinancialDerivative).DateTakenOrWritten

                            End If

                            ' A financial asset bought or taken after the start date adds nothing
                            ' to the opening cost, even if its account already holds a balance. An
                            ' asset with neither date keeps Date's default value and is always
                            ' counted.
                            If TranDate <= ReportStartDate Then
                                DecTotal += ArgEntity.AccountCollection.GetAccount(AO.AccountNumber).BalanceOn(ReportStartDate, True)
                            End If
                        End If

                    Else
                        ' A physical asset counts only if acquired on or before the start date,
                        ' and adds its value on that date.
                        If DirectCast(AO, PhysicalAsset).AcquisitionDate <= ReportStartDate Then
                            DecTotal += DirectCast(AO, PhysicalAsset)(ReportStartDate)
                        End If

                    End If
                End If

            Next

            AssetMovementInfo.hshOpeningBalanceCostsForClasses.Add(ArgClassNumber, DecTotal)
            Return DecTotal

        End If

    End Function

    ''' <summary>
    ''' Returns the units the block holds on a given date. The cache key adds the date, formatted as
    ''' a short date in the current entity's culture, to class plus code, so each date is cached
    ''' separately.
    ''' </summary>
    Private Shared Function NumberOwnedAsAt(ByVal ArgDate As Date, ByVal ArgBlock As FinancialBlock) As Decimal

        Dim DecRet As Decimal
        'gets the number owned by that block as at the date given.  intended to be used to determine the weighted average number owned

        'If the class cost has not yet been generated, then it creates the waa
        'and adds it to the report hashtable of data calcuulated up to this point.
        'If the class is already known, then it simply retrieves the known class result
        'from the hash table

        If AssetMovementInfo.hshNumberOwnedInBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code & ArgDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)) Then
            Return hshNumberOwnedInBlocks(ArgBlock.ClassNumber & ArgBlock.Code & ArgDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo))

        Else

            For Each AO As FinancialBase In ArgBlock.Assets
                DecRet = DecRet + AO(ArgDate)
            Next

            AssetMovementInfo.hshNumberOwnedInBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code & ArgDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo), DecRet)

            Return DecRet

        End If


    End Function

    'Additions are between start and end date
    Private Shared Function AdditionsBlockQty(ByVal argBlock As FinancialBlock) As Decimal

        'returns the opening balance quantity for this block.

        'If the block has not yet been generated, then it creates the opening balance
        'and adds it to the report hashtable of data calcuulated up to this point.
        'If the block is already known, then it simply retrieves the known block result
        'from the hash table


        If AssetMovementInfo.hshAdditionsToBlockQty.ContainsKey(argBlock.ClassNumber & argBlock.Code) Then
            Return hshAdditionsToBlockQty(argBlock.ClassNumber & argBlock.Code)
        Else
            Dim DecRetVal As Decimal = 0

            For Each AO As Asset In ColAssetsInOrder
                ' Every asset of the block's class is cast to FinancialBase, so the class must
                ' hold only financial assets when this is called.
                If AO.AssetClassNumber.Equals(argBlock.ClassNumber) Then
                    Dim FB As FinancialBase = DirectCast(AO, FinancialBase)

                    Dim TranDate As Date
                    If TypeOf FB Is FinancialStandard Then
                        TranDate = DirectCast(FB, FinancialStandard).PurchaseDate
                    ElseIf TypeOf FB Is FinancialDerivative Then
                        TranDate = DirectCast(FB, FinancialDerivative).DateTakenOrWritten
                    End If

                    ' The code is matched exactly, with no trim or case change. Only purchases or
                    ' takes after the start date and up to the end date count. Cash has neither
                    ' date and is never counted.
                    If FB.Code.Equals(argBlock.Code) AndAlso TranDate > ReportStartDate AndAlso TranDate <= ReportEndDate Then
                        DecRetVal = DecRetVal + FB.NumberOfUnitsPurchased
                    End If
                End If
            Next

            AssetMovementInfo.hshAdditionsToBlockQty.Add(argBlock.ClassNumber & argBlock.Code, DecRetVal)

            Return DecRetVal

        End If
    End Function

    'Additions are between start and end date
    Private Shared Function AdditionsBlockCost(ByVal ArgBlock As FinancialBlock, ByVal ArgEntity As Entity) As Decimal

        'returns the opening balance cost for this block.

        'If the block has not yet been generated, then it creates the opening balance
        'and adds it to the report hashtable of data calcuulated up to this point.
        'If the block is already known, then it simply retrieves the known block result
        'from the hash table


        If AssetMovementInfo.hshAdditionsToBlockCost.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return hshAdditionsToBlockCost(ArgBlock.ClassNumber & ArgBlock.Code)

        Else

            Dim DecTotal As Decimal = 0

            For Each AO As Asset In ColAssetsInOrder
                If AO.AssetClassNumber.Equals(ArgBlock.ClassNumber) Then

                    ' Every cash asset in the class adds its net change over the period, whatever
                    ' its code. For example, 1,000 at the start and 1,400 at the end adds 400.
                    If TypeOf AO Is Cash Then
                        DecTotal = (DirectCast(AO, Cash)(AssetMovementInfo.ReportEndDate) - DirectCast(AO, Cash)(AssetMovementInfo.ReportStartDate)) + DecTotal
                    Else

                        Dim FB As FinancialBase = DirectCast(AO, FinancialBase)
                        Dim TranDate As Date
                        If TypeOf FB Is FinancialStandard Then
                            TranDate = DirectCast(FB, FinancialStandard).PurchaseDate
                        ElseIf TypeOf FB Is FinancialDerivative Then
                            TranDate = DirectCast(FB, FinancialDerivative).DateTakenOrWritten
                        End If

                        'Added to ensure that only non zero balance financial securities such
                        'that this report will reflect the true pattern of ownership
                        If FB.Code.Equals(ArgBlock.Code) AndAlso TranDate > ReportStartDate AndAlso TranDate <= ReportEndDate Then
                            DecTotal += ArgEntity.AccountCollection.GetAccount(FB.AccountNumber).BalanceOn(TranDate, True)
                        End If
                    End If
                End If
            Next

            AssetMovementInfo.hshAdditionsToBlockCost.Add(ArgBlock.ClassNumber & ArgBlock.Code, DecTotal)
            Return DecTotal

        End If
    End Function


    ''' <summary>
    ''' Additions to a class cover both financial and physical assets, using the same period rules
    ''' as the asset rows, and are cached by class number.
    ''' </summary>
    Private Shared Function AdditionsClassCost(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal

        'returns the total additions to a class of assets between the start date and the end date of the report

        'If the block has not yet been generated, then it creates the opening balance
        'and adds it to the report hashtable of data calcuulated up to this point.
        'If the block is already known, then it simply retrieves the known block result
        'from the hash table

        If AssetMovementInfo.hshAdditionsToClassCost.ContainsKey(ArgClassNumber) Then
            Return hshAdditionsToClassCost(ArgClassNumber)

        Else

            Dim DecTotal As Decimal = 0

            For Each AO As Asset In ColAssetsInOrder
                If AO.AssetClassNumber.Equals(ArgClassNumber) Then
                    If TypeOf AO Is FinancialBase Then

                        If TypeOf AO Is Cash Then
                            DecTotal = (DirectCast(AO, Cash)(AssetMovementInfo.ReportEndDate) - DirectCast(AO, Cash)(AssetMovementInfo.ReportStartDate)) + DecTotal
                        Else

                            Dim FB As FinancialBase = DirectCast(AO, FinancialBase)
                            Dim TranDate As Date
                            If TypeOf FB Is FinancialStandard Then
                                TranDate = DirectCast(FB, FinancialStandard).PurchaseDate
                            ElseIf TypeOf FB Is FinancialDerivative Then
                                TranDate = DirectCast(FB, FinancialDerivative).DateTakenOrWritten
                            End If

                            'Added to ensure that only non zero balance financial securities such
                            'that this report will reflect the true pattern of ownership
                            If TranDate > AssetMovementInfo.ReportStartDate AndAlso TranDate <= AssetMovementInfo.ReportEndDate Then
                                DecTotal += ArgEntity.AccountCollection.GetAccount(FB.AccountNumber).BalanceOn(TranDate, True)
                            End If
                        End If
                    Else
                        Dim PA As PhysicalAsset = DirectCast(AO, PhysicalAsset)
                        If PA.AcquisitionDate > AssetMovementInfo.ReportStartDate Then
                            DecTotal += PA(ReportEndDate)
                        Else

                            Dim DecotherPayments As Decimal = 0
                            For Each PPayment As PartialPayment In PA.PartialPayments.FullTable.Values
                                If PPayment.PayDate > AssetMovementInfo.ReportStartDate AndAlso PPayment.PayDate <= AssetMovementInfo.ReportEndDate Then
                                    DecotherPayments += PPayment.CapitalisedCostBase
                                End If
                            Next

                            DecTotal += DecotherPayments
                        End If
                    End If
                End If
            Next

            AssetMovementInfo.hshAdditionsToClassCost.Add(ArgClassNumber, DecTotal)

            Return DecTotal
        End If
    End Function

    ''' <summary>
    ''' Sums the additions of every distinct class in ColAssetsInOrder. Each class figure comes from
    ''' the AdditionsClassCost cache.
    ''' </summary>
    Private Shared Function AdditionsFullCost(ByVal ArgEntity As Entity) As Decimal
        'returns the total of all the additions for all the classes in the report

        If Not AssetMovementInfo.decAdditionsFullCost = 0 Then
            'already done it so retrieve it
            Return decAdditionsFullCost

        Else

            Dim DecTotal As Decimal = 0
            Dim ColClassNumbers As New ArrayList

            For Each AO As Asset In ColAssetsInOrder
                If Not ColClassNumbers.Contains(AO.AssetClassNumber) Then
                    ColClassNumbers.Add(AO.AssetClassNumber)
                End If
            Next

            For Each StrClassNumber As String In ColClassNumbers
                DecTotal = DecTotal + AdditionsClassCost(StrClassNumber, ArgEntity)
            Next

            AssetMovementInfo.decAdditionsFullCost = DecTotal

            Return DecTotal

        End If

    End Function

    'saleqty and cost are only ever relevant to the period in which they were sold

    Private Shared Function SalesAssetQty(ByVal ArgAssetClass As String, ByVal ArgAssetId As String, ByVal ArgEntity As Entity) As Decimal

        'for sales this is done exactly opposite to the Additions order so that we only reduce
        'the qty's that we know are in there

        Dim AO As Asset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(ArgAssetId), Asset)
        ' The asset is looked up in GlobalValues.CurrentEntity, while the sales come from
        ' ArgEntity. An ID not found there is not a PhysicalAsset, so it takes the sale record
        ' path.
        Dim TotalSold As Decimal = 0

        'If its a physical asset then must get the number of units
        If Not TypeOf AO Is PhysicalAsset Then

            'change to get it directly straight from the sales table
            For Each SRec As SaleRecord In ArgEntity.SaleRecordCollection.GetByAssetClass(ArgAssetClass, True)
                ' Sales include the start date, while additions exclude it. So a sale on the start
                ' date reduces this period's holding.
                If SRec.SaleDate >= ReportStartDate AndAlso SRec.SaleDate <= ReportEndDate Then
                    'Check this record against each in the collection
                    For Each SRecIL As Object In SRec.InnerLines
                        If TypeOf SRecIL Is SaleRecordInnerLine Then
                            If DirectCast(SRecIL, SaleRecordInnerLine).AssetID.Equals(ArgAssetId) Then TotalSold = DirectCast(SRecIL, SaleRecordInnerLine).NumberOfUnitsSold + TotalSold
                        End If
                    Next
                End If
            Next

        Else
            'if its a physical asset, then its a little bit more complex
            'skip if the asset is never sold
            Dim PA As PhysicalAsset = DirectCast(AO, PhysicalAsset)
            ' A physical asset counts as one unit sold if its sale date is within the period,
            ' start and end included. Otherwise, or if it was never sold, it counts as zero.
            If Not PA.SaleDate = Nothing Then
                'Assets are one a one for one basis so only need; if not = null and critera applies then one unit sold

                If PA.SaleDate >= ReportStartDate AndAlso PA.SaleDate <= ReportEndDate Then
                    TotalSold = 1 + TotalSold
                Else
                    TotalSold = 0 + TotalSold
                End If
            End If

        End If


        Return TotalSold

    End Function


    ''' <summary>
    ''' This total is not cached, and an asset that is not a FinancialBase always gives zero.
    ''' </summary>
    Private Shared Function SalesBlockQty(ByVal ArgAssetId As String, ByVal ArgEntity As Entity) As Decimal

        'for sales this is done exactly opposite to the Additions order so that we only reduce
        'the qty's that we know are in there

        Dim AO As Asset = CType(ArgEntity.AssetCollection.GetObjectById(ArgAssetId), Asset)
        Dim DecTotal As Decimal = 0

        If TypeOf AO Is FinancialBase Then

            Dim FinBase As FinancialBase = DirectCast(AO, FinancialBase)

            For Each Sale As SaleRecord In ArgEntity.SaleRecordCollection.GetByAssetClassAndCode(FinBase.AssetClassNumber, FinBase.Code, True)
                If Sale.SaleDate >= ReportStartDate AndAlso Sale.SaleDate <= ReportEndDate Then DecTotal += Sale.TotalNumberOfUnitsSold
            Next

        End If

        Return DecTotal
    End Function

    Private Shared Function SalesClassQty(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal

        'for sales this is done exactly opposite to the Additions order so that we only reduce
        'the qty's that we know are in there

        If hshSalesClassQty.ContainsKey(ArgClassNumber) Then
            Return hshSalesClassQty(ArgClassNumber)
        Else
            Dim TotalSold As Decimal = 0

            For Each SRec As SaleRecord In ArgEntity.SaleRecordCollection.GetByAssetClass(ArgClassNumber, True)
                If SRec.SaleDate >= ReportStartDate AndAlso SRec.SaleDate <= ReportEndDate Then TotalSold += SRec.TotalNumberOfUnitsSold
            Next

            AssetMovementInfo.hshSalesClassQty.Add(ArgClassNumber, TotalSold)
            Return TotalSold
        End If
    End Function


    Private Shared Function SalesBlockCost(ByVal ArgAssetType As String, ByVal ArgAssetCode As String, ByVal ArgEntity As Entity) As Decimal

        'returns the total block sales cost for this block.

        'If the block has not yet been generated, then it creates the opening balance
        'and adds it to the report hashtable of data calcuulated up to this point.
        'If the block is already known, then it simply retrieves the known block result
        'from the hash table

        Dim TotalCost As Decimal


        ' The result is cached per class plus code, so the missing-asset message appears at most
        ' once per block in each report run.
        If AssetMovementInfo.hshSalesBlockCosts.ContainsKey(ArgAssetType & ArgAssetCode) Then
            Return hshSalesBlockCosts(ArgAssetType & ArgAssetCode)

        Else

            'get the total sold of the block uses the cost base from the sales records as what the sale cost price is
            Dim ErrorFlag As Boolean = False

            For Each SR As SaleRecord In ArgEntity.SaleRecordCollection.GetByAssetClassAndCode(ArgAssetType, ArgAssetCode, True)

                If SR.SaleDate >= ReportStartDate AndAlso SR.SaleDate <= ReportEndDate Then
                    ' Only inner lines of type SaleRecordInnerLine are summed; other lines add nothing.
                    For Each objLineItem As Object In SR.InnerLines
                        If Not TypeOf objLineItem Is SaleRecordInnerLine Then Continue For
                        Dim objLine As SaleRecordInnerLine = DirectCast(objLineItem, SaleRecordInnerLine)
                        Dim Sold As FinancialBase = DirectCast(ArgEntity.AssetCollection.GetObjectById(objLine.AssetID), FinancialBase)
                        ' A line whose asset no longer exists still adds its cost. It only raises
                        ' the flag for the message below.
                        If Sold Is Nothing Then ErrorFlag = True

                        ' For example, 50 units sold with a cost base of 2.40 gives 120.00.
                        Dim decLineTotal As Decimal = objLine.NumberOfUnitsSold * objLine.CostBase
                        TotalCost += decLineTotal
                    Next

                End If
            Next

            ' A modal message box is shown while the report is being built, and the report
            ' continues with the totals as summed.
            If ErrorFlag Then
                MessageBox.Show("One or more of the Sale Records in this Fund refer to Assets that have been removed." & vbCrLf _
                  & vbCrLf & "Please Reverse these Sale Records." & vbCrLf _
                  & vbCrLf & "They can be located by opening the View / Edit Sale Records screen, where they will appear with a red colored background", _
                  "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            AssetMovementInfo.hshSalesBlockCosts.Add(ArgAssetType & ArgAssetCode, TotalCost)
            Return TotalCost

        End If
    End Function

    Private Shared Function SalesClassCost(ByVal ArgAssetType As String, ByVal ArgEntity As Entity) As Decimal

        If AssetMovementInfo.hshSalesClassCosts.ContainsKey(ArgAssetType) Then
            Return hshSalesClassCosts(ArgAssetType)

        Else

            Dim TotalCost As Decimal

            For Each SR As SaleRecord In ArgEntity.SaleRecordCollection.GetByAssetClass(ArgAssetType, True)
                If SR.SaleDate >= ReportStartDate AndAlso SR.SaleDate <= ReportEndDate Then

                    ' Financial lines add units times cost base, and physical lines add their
                    ' Cost. Lines of any other type add nothing.
                    For Each objLine As Object In SR.InnerLines
                        If TypeOf objLine Is SaleRecordInnerLine Then
                            Dim SILLine As SaleRecordInnerLine = DirectCast(objLine, SaleRecordInnerLine)
                            Dim decLineTotal As Decimal = SILLine.NumberOfUnitsSold * SILLine.CostBase
                            TotalCost += decLineTotal
                        ElseIf TypeOf objLine Is SellPhysicalInnerLine Then
                            Dim physLine As SellPhysicalInnerLine = DirectCast(objLine, SellPhysicalInnerLine)
                            TotalCost += physLine.Cost
                        End If
                    Next

                End If
            Next

            AssetMovementInfo.hshSalesClassCosts.Add(ArgAssetType, TotalCost)
            Return TotalCost
        End If
    End Function

    ''' <summary>
    ''' Profit for a single asset is not cached, because it differs for each asset in a class.
    ''' </summary>
    Private Shared Function SalesAssetProfit(ByVal ArgClassNumber As String, ByVal ArgAssetId As String, ByVal ArgEntity As Entity) As Decimal


        'if all old sale record format then it should just use the long way
        '****************
        '  JIRA EV - 2278
        '****************
        Dim blnOldSaleFormat As Boolean = False

        Dim TotalProfit As Decimal
        For Each SR As SaleRecord In ArgEntity.SaleRecordCollection.GetByAssetClass(ArgClassNumber, True)
            If SR.SaleDate >= ReportStartDate AndAlso SR.SaleDate <= ReportEndDate Then
                ' The old-format flag is reset for each sale record, so one old record does not
                ' change how the next one is read.
                blnOldSaleFormat = False

                For Each objLine As Object In SR.InnerLines
                    If TypeOf objLine Is SaleRecordInnerLine Then
                        Dim SILLine As SaleRecordInnerLine = DirectCast(objLine, SaleRecordInnerLine)
                        If SILLine.AssetID.Equals(ArgAssetId) Then TotalProfit = TotalProfit + SILLine.ProfitTotal

                    Else
                        ' The first line that is not a SaleRecordInnerLine marks the whole record
                        ' as old format and stops reading lines. Profit already added from earlier
                        ' lines of that record is kept.
                        blnOldSaleFormat = True
                        Exit For
                    End If
                Next

                '***********************************************************************************
                '   JIRA EV - 2278
                '***********************************************************************************
                'older sale file formats that did not include the inner loop information otherwise known as the copy sale formats  
                '***********************************************************************************
                If blnOldSaleFormat Then
                    ' An old-format record adds its whole capital gain or loss, but only when its
                    ' first involved asset is this asset. A record with no involved assets adds
                    ' nothing.
                    If SR.AssetsInvolved Is Nothing OrElse SR.AssetsInvolved.Count = 0 Then
                    Else
                        Dim strAsset As String = (CStr(SR.AssetsInvolved(0)))
                        If strAsset.Equals(ArgAssetId) Then TotalProfit = TotalProfit + SR.CapitalGainLossTotal
                    End If
                End If
            End If
        Next


        Return TotalProfit
    End Function

    ''' <summary>
    ''' Block and class profit use each record's total capital gain or loss, not the per-line
    ''' profits.
    ''' </summary>
    Private Shared Function SalesBlockProfit(ByVal ArgClassNumber As String, ByVal ArgCode As String, ByVal ArgEntity As Entity) As Decimal

        If hshSalesBlockProfit.ContainsKey(ArgClassNumber & ArgCode) Then
            Return hshSalesBlockProfit(ArgClassNumber & ArgCode)

        Else

            Dim TotalProfit As Decimal
            For Each SR As SaleRecord In ArgEntity.SaleRecordCollection.GetByAssetClassAndCode(ArgClassNumber, ArgCode, True)
                If SR.SaleDate >= ReportStartDate AndAlso SR.SaleDate <= ReportEndDate Then
                    TotalProfit = TotalProfit + SR.CapitalGainLossTotal
                End If
            Next

            AssetMovementInfo.hshSalesBlockProfit.Add(ArgClassNumber & ArgCode, TotalProfit)
            Return TotalProfit

        End If
    End Function

    Private Shared Function SalesClassProfit(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal
        'equivalent to the same class proft in the capital gain and loss report

        If hshSalesClassProfit.ContainsKey(ArgClassNumber) Then
            Return hshSalesClassProfit(ArgClassNumber)

        Else

            Dim TotalProfit As Decimal
            For Each SR As SaleRecord In ArgEntity.SaleRecordCollection.GetByAssetClass(ArgClassNumber, True)
                If SR.SaleDate >= ReportStartDate AndAlso SR.SaleDate <= ReportEndDate Then TotalProfit = TotalProfit + SR.CapitalGainLossTotal
            Next

            AssetMovementInfo.hshSalesClassProfit.Add(ArgClassNumber, TotalProfit)
            Return TotalProfit
        End If
    End Function


    Private Shared Function ClosingBalanceBlockQty(ByVal ArgClassNumber As String, ByVal ArgAssetCode As String) As Decimal
        'for sales this is done exactly opposite to the Additions order so that we only reduce
        'the qty's that we know are in there

        If hshClosingBalanceQuantitiesForBlocks.ContainsKey(ArgClassNumber & ArgAssetCode) Then
            Return hshClosingBalanceQuantitiesForBlocks(ArgClassNumber & ArgAssetCode)

        Else

            Dim DecTotal As Decimal

            For Each AO As Asset In ColAssetsInOrder
                If TypeOf AO Is FinancialBase Then

                    Dim FB As FinancialBase = DirectCast(AO, FinancialBase)
                    ' The code is compared exactly here, while GroupToFinancialBlocks trims it and
                    ' ignores case. A code that differs only in spacing or case is grouped into
                    ' the block but not counted in this total.
                    If FB.AssetClassNumber.Equals(ArgClassNumber) AndAlso FB.Code.Equals(ArgAssetCode) Then
                        DecTotal = DecTotal + FB(AssetMovementInfo.ReportEndDate)
                    End If
                End If
            Next

            AssetMovementInfo.hshClosingBalanceQuantitiesForBlocks.Add(ArgClassNumber & ArgAssetCode, DecTotal)
            Return DecTotal

        End If
    End Function

    ''' <summary>
    ''' Only financial assets are counted, so a class of physical assets has a closing quantity of
    ''' zero.
    ''' </summary>
    Private Shared Function ClosingBalanceClassQty(ByVal ArgClassNumber As String) As Decimal
        'for sales this is done exactly opposite to the Additions order so that we only reduce
        'the qty's that we know are in there

        If AssetMovementInfo.hshClosingBalanceQuantitiesForClasses.ContainsKey(ArgClassNumber) Then
            Return hshClosingBalanceQuantitiesForClasses(ArgClassNumber)

        Else

            Dim DecTotal As Decimal

            For Each AO As Asset In ColAssetsInOrder
                If TypeOf AO Is FinancialBase Then

                    Dim FB As FinancialBase = DirectCast(AO, FinancialBase)
                    If FB.AssetClassNumber = ArgClassNumber Then
                        DecTotal = DecTotal + FB(AssetMovementInfo.ReportEndDate)
                    End If
                End If
            Next

            AssetMovementInfo.hshClosingBalanceQuantitiesForClasses.Add(ArgClassNumber, DecTotal)
            Return DecTotal

        End If
    End Function


    Private Shared Function ClosingBalanceBlockCost(ByVal ArgClassNumber As String, ByVal ArgAssetCode As String) As Decimal
        'for sales this is done exactly opposite to the Additions order so that we only reduce
        'the qty's that we know are in there

        If hshClosingBalanceCostForBlocks.ContainsKey(ArgClassNumber & ArgAssetCode) Then
            Return hshClosingBalanceCostForBlocks(ArgClassNumber & ArgAssetCode)

        Else

            Dim DecTotal As Decimal = 0

            For Each AO As Asset In ColAssetsInOrder
                If TypeOf AO Is FinancialBase Then

                    ' Cash adds its end value only when the requested class is "000", whatever the
                    ' cash asset's own code is.
                    If TypeOf AO Is Cash AndAlso ArgClassNumber.Equals("000") Then
                        DecTotal = DirectCast(AO, Cash)(ReportEndDate) + DecTotal
                    Else

                        Dim FB As FinancialBase = DirectCast(AO, FinancialBase)
                        If FB.AssetClassNumber.Equals(ArgClassNumber) AndAlso FB.Code.Equals(ArgAssetCode) Then
                            DecTotal = FB.CostBasePerUnit * FB(ReportEndDate) + DecTotal
                        End If
                    End If
                End If
            Next

            AssetMovementInfo.hshClosingBalanceCostForBlocks.Add(ArgClassNumber & ArgAssetCode, DecTotal)
            Return DecTotal

        End If
    End Function


    Private Shared Function ClosingBalanceClassCost(ByVal ArgClassNumber As String) As Decimal
        'for sales this is done exactly opposite to the Additions order so that we only reduce
        'the qty's that we know are in there

        If hshClosingBalanceCostForClasses.ContainsKey(ArgClassNumber) Then
            Return hshClosingBalanceCostForClasses(ArgClassNumber)

        Else

            Dim DecTotal As Decimal = 0

            For Each AO As Asset In ColAssetsInOrder
                If AO.AssetClassNumber.Equals(ArgClassNumber) Then

                    If TypeOf AO Is FinancialBase Then
                        If TypeOf AO Is Cash Then
                            DecTotal = DirectCast(AO, Cash)(ReportEndDate) + DecTotal
                        Else
                            Dim FB As FinancialBase = DirectCast(AO, FinancialBase)
                            If FB.AssetClassNumber = ArgClassNumber Then
                                DecTotal = FB.CostBasePerUnit * FB(ReportEndDate) + DecTotal
                            End If
                        End If
                    Else

                        Dim PA As PhysicalAsset = DirectCast(AO, PhysicalAsset)
                        ' A physical asset adds its value at the end date if it is unsold or sold
                        ' after the end date. A sale on or before the end date adds nothing.
                        If PA.SaleDate = Nothing Then
                            'if doesnt have a sale date, ie not sold, then  add the cost value
                            DecTotal += PA(AssetMovementInfo.ReportEndDate)
                        ElseIf PA.SaleDate > ReportEndDate Then
                            'if its sold after the date so starts with value still
                            DecTotal += PA(AssetMovementInfo.ReportEndDate)
                        End If
                        'add nothing if the thing is soldon or before the closing date
                    End If
                End If
            Next

            AssetMovementInfo.hshClosingBalanceCostForClasses.Add(ArgClassNumber, DecTotal)
            Return DecTotal

        End If
    End Function

    Private Shared Function ClosingBalanceBlockMarket(ByVal ArgClassNumber As String, ByVal ArgAssetCode As String) As Decimal

        If hshClosingBalanceMarketForBlocks.ContainsKey(ArgClassNumber & ArgAssetCode) Then
            Return hshClosingBalanceMarketForBlocks(ArgClassNumber & ArgAssetCode)
        Else

            Dim DecTotal As Decimal

            For Each AO As Asset In ColAssetsInOrder
                If TypeOf AO Is FinancialBase Then
                    If TypeOf AO Is Cash AndAlso ArgClassNumber.Equals("000") Then
                        DecTotal = DecTotal + DirectCast(AO, Cash)(AssetMovementInfo.ReportEndDate)
                    Else
                        Dim FB As FinancialBase = DirectCast(AO, FinancialBase)
                        If FB.AssetClassNumber.Equals(ArgClassNumber) AndAlso FB.Code.Equals(ArgAssetCode) Then
                            DecTotal = FB.RevaluationCollection.GetRevaluation(ReportEndDate).NewValue * FB(ReportEndDate) + DecTotal
                        End If
                    End If
                End If
            Next

            AssetMovementInfo.hshClosingBalanceMarketForBlocks.Add(ArgClassNumber & ArgAssetCode, DecTotal)
            Return DecTotal

        End If
    End Function

    Private Shared Function ClosingBalanceClassMarket(ByVal ArgClassNumber As String) As Decimal
        'for sales this is done exactly opposite to the Additions order so that we only reduce
        'the qty's that we know are in there

        If hshClosingBalanceMarketForClasses.ContainsKey(ArgClassNumber) Then
            Return hshClosingBalanceMarketForClasses(ArgClassNumber)
        Else

            Dim DecTotal As Decimal

            For Each AO As Asset In ColAssetsInOrder
                If TypeOf AO Is FinancialBase Then
                    If AO.AssetClassNumber.Equals(ArgClassNumber) Then

                        If TypeOf AO Is Cash Then
                            DecTotal = DirectCast(AO, Cash)(ReportEndDate) + DecTotal
                        Else
                            Dim FB As FinancialBase = DirectCast(AO, FinancialBase)
                            If FB.AssetClassNumber.Equals(ArgClassNumber) Then
                                DecTotal = FB.RevaluationCollection.GetRevaluation(ReportEndDate).NewValue * FB(ReportEndDate) + DecTotal
                            End If
                        End If
                    End If
                ElseIf AO.AssetClassNumber.Equals(ArgClassNumber) Then
                    Dim PA As PhysicalAsset = DirectCast(AO, PhysicalAsset)
                    ' A physical asset still held at the end date adds its revaluation NewValue
                    ' once, since it is one unit.
                    If PA.SaleDate = Nothing OrElse PA.SaleDate > ReportEndDate Then
                        DecTotal = DirectCast(AO, PhysicalAsset).RevaluationCollection.GetRevaluation(AssetMovementInfo.ReportEndDate).NewValue + DecTotal
                    End If
                End If
            Next

            AssetMovementInfo.hshClosingBalanceMarketForClasses.Add(ArgClassNumber, DecTotal)
            Return DecTotal

        End If
    End Function

    ''' <summary>
    ''' Works out the asset's additions quantity from the other quantities so that opening plus
    ''' additions minus sales equals closing. For example, opening 100, sales 30 and closing 120
    ''' gives additions of 50. The opening, closing and sales quantities must already hold numeric
    ''' values.
    ''' </summary>
    Private Shared Function CheckAdditonsValues(ByVal ArgRow As DataRow) As DataRow
        'the additions will end up with all sorts of funny row values unless they
        'are fixed up so just turn around and check that everything in is correct

        Dim DecOpeningAssetQty, DecAdditions, DecSales, DecClosingAssetQty As Decimal

        DecOpeningAssetQty = CDec(ArgRow("OpeningBalanceAssetQty"))
        DecClosingAssetQty = CDec(ArgRow("ClosingBalanceAssetQty"))

        ' An empty additions quantity is taken as zero.
        If Not Convert.IsDBNull(ArgRow("AdditionsAssetQty")) Then DecAdditions = CDec(ArgRow("AdditionsAssetQty"))
        DecSales = CDec(ArgRow("SalesAssetQty"))

        If (DecOpeningAssetQty + DecAdditions) - DecSales <> DecClosingAssetQty Then
            'remember to change the quantity off both additions and closing balance block aswell
            DecAdditions = ((DecClosingAssetQty - DecSales) - DecOpeningAssetQty)
            ' The block additions quantity is increased by the derived additions, not by the
            ' difference from the old value.
            ArgRow("AdditionsBlockQty") = CDec(ArgRow("AdditionsBlockQty")) + DecAdditions
        End If


        ArgRow("AdditionsAssetQty") = DecAdditions

        Return ArgRow

    End Function

    ''' <summary>
    ''' Writes the full-portfolio opening cost, sales cost, closing cost and closing market value
    ''' into the row. The figures are sums of the cached class totals, so every row receives the
    ''' same values.
    ''' </summary>
    Private Shared Function AddTotals(ByVal ArgRow As DataRow, ByVal ArgEntity As Entity) As DataRow

        'This method simply goes through and for each class of assets
        'fills in the total row for this 
        'the calculated data - whatever it is; has already been saved

        'Gets a list of all the classes involved in this report

        'Set the ArgRow bits

        'just take the total for all the assets in the class and fill the row in directly from the class
        'ie (it will sum everything with the class numbers, so there is no need to add all these
        '"class totals"  back again as well

        Dim ColClassNumbers As New ArrayList

        For Each ast As Asset In ColAssetsInOrder
            If Not ColClassNumbers.Contains(ast.AssetClassNumber) Then
                ColClassNumbers.Add(ast.AssetClassNumber)
            End If
        Next

        Dim OpeningFullCost As Decimal = 0
        Dim ClosingFullCost As Decimal = 0
        Dim ClosingFullMarket As Decimal = 0
        Dim SalesFullcost As Decimal = 0

        For Each StrClassNumber As String In ColClassNumbers
            ' These class helpers return cached values where the asset rows already computed them.
            ' Classes not seen before are computed and cached here.
            OpeningFullCost += AssetMovementInfo.OpeningBalanceClassCost(StrClassNumber, ArgEntity)
            SalesFullcost += AssetMovementInfo.SalesClassCost(StrClassNumber, ArgEntity)
            ClosingFullCost += AssetMovementInfo.ClosingBalanceClassCost(StrClassNumber)
            ClosingFullMarket += AssetMovementInfo.ClosingBalanceClassMarket(StrClassNumber)
        Next

        ArgRow("OpeningBalanceFullCost") = Utilities.FormatAsLocalCurrency(OpeningFullCost, 2)
        ArgRow("SalesFullCost") = Utilities.FormatAsLocalCurrency(SalesFullcost, 2)
        ArgRow("ClosingBalanceFullCost") = Utilities.FormatAsLocalCurrency(ClosingFullCost, 2)
        ArgRow("ClosingBalanceFullMarket") = Utilities.FormatAsLocalCurrency(ClosingFullMarket, 2)

        Return ArgRow

    End Function

End Class
