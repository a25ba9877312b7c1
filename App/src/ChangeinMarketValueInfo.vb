' Builds the change-in-market-value report data for one entity between a report start date and a
' report end date. CreateDataSet first picks the assets to report from the asset type code and
' class code. Financial holdings must have units at the end date, and physical assets or
' improvements must be held at the end date. It then writes one row per asset with asset, block
' and class figures, and InsertTotals stamps the grand totals onto every row. Start values come
' from GetStartRevaluation and end values from GetEndRevaluation: a financial value is a per-unit
' revaluation times units owned at the end date, while a physical asset counts as one unit. The
' shared fields hold the report dates and memoised block, class and grand totals, so the helpers
' only give correct results inside a CreateDataSet call, after it has reset that state.
Imports System

Public Class ChangeinMarketValueInfo


#Region "Members"
    ''' <summary>
    ''' Set once per CreateDataSet call and read by every valuation helper below, so overlapping
    ''' report runs would share these dates.
    ''' </summary>
    Private Shared ReportStartDate, ReportEndDate As Date
    ''' <summary>
    ''' Memoised block sums, keyed by the block's class number concatenated with its code, filled on
    ''' first request and cleared at the start of each report.
    ''' </summary>
    Private Shared hshStartValuesOfBlocks, hshEndValuesOfBlocks As Hashtable
    ''' <summary>
    ''' Memoised class sums keyed by asset class number; the first row of a class computes the sum
    ''' and later rows of that class reuse it.
    ''' </summary>
    Private Shared hshStartValuesOfClasses, hshEndValuesOfClasses As Hashtable
    ''' <summary>
    ''' Grand totals, where 0 means "not computed yet" to TotalStartValue and TotalEndValue.
    ''' </summary>
    Private Shared decTotalStartValue, decTotalEndValue As Decimal
#End Region

#Region "Methods"

    ''' <summary>
    ''' Returns a ChangeInMarketValueSet whose first table has one row per selected asset. The type
    ''' code is trimmed and upper-cased and must be ALL, FIN or PHY; any other value selects nothing
    ''' and yields an empty table. ArgRef receives progress calls, so it must not be Nothing.
    ''' </summary>
    Public Shared Function CreateDataSet(ByVal ArgAssetTypeCode As String, ByVal ArgAssetClassCode As String, ByVal ArgReportStartDate As Date, ByVal ArgReportEndDate As Date, ByRef ArgRef As FrmReportProgress, ByVal ArgEntity As Entity) As ChangeInMarketValueSet

        ' All memo tables and totals must be reset before any helper runs; otherwise values cached
        ' by the previous report would be returned for this one.
        hshStartValuesOfBlocks = New Hashtable
        hshEndValuesOfBlocks = New Hashtable
        hshStartValuesOfClasses = New Hashtable
        hshEndValuesOfClasses = New Hashtable
        decTotalStartValue = 0
        decTotalEndValue = 0

        ReportStartDate = ArgReportStartDate
        ReportEndDate = ArgReportEndDate

        Dim lstAssets As New ArrayList

        ' Each branch only fills lstAssets; valuation happens afterwards, in one loop shared by
        ' all branches.
        Select Case ArgAssetTypeCode.ToUpper.Trim

            Case "ALL"

                For Each objAsset As Asset In ArgEntity.AssetCollection.Items
                    ' In the ALL branch, any asset that is not a FinancialBase is taken to be a
                    ' PhysicalAsset by the DirectCast below, which throws InvalidCastException for
                    ' any other type.
                    If TypeOf objAsset Is FinancialBase Then
                        ' Cash holdings are left out of the report entirely.
                        If Not TypeOf objAsset Is Cash Then
                            If TypeOf objAsset Is FinancialStandard Then

                                ' The test is "not zero", so short standard holdings with negative
                                ' units (for example -100) are kept, unlike derivatives, which
                                ' need a positive count.
                                If DirectCast(objAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate) <> 0 Then  ' we are only interested in assets whith units
                                    lstAssets.Add(objAsset)
                                End If

                            ElseIf TypeOf objAsset Is FinancialDerivative Then

                                ' we are only interested in derivatives taken at the reporting date, with units at the report end date
                                If (DirectCast(objAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate) > 0 AndAlso DirectCast(objAsset, FinancialDerivative).DerivativeAction = DerivativeAction.Take) Then
                                    lstAssets.Add(objAsset)
                                End If

                            End If
                        End If
                    Else

                        ' A SaleDate equal to Nothing (the default Date) means the asset is still
                        ' held. An asset acquired before the end date and sold after it therefore
                        ' counts, while one sold on or before the end date does not.
                        If DirectCast(objAsset, PhysicalAsset).AcquisitionDate <= ReportEndDate AndAlso (DirectCast(objAsset, PhysicalAsset).SaleDate = Nothing OrElse DirectCast(objAsset, PhysicalAsset).SaleDate > ReportEndDate) Then
                            ' we are only interested in assets that where acquired before
                            ' the end of the reporting period and that where not sold before the end of the period

                            If DirectCast(objAsset, PhysicalAsset).IsMaster Then
                                ' The master is added first, then each of its improvements that
                                ' passes the same held-at-end-date test on its own dates.
                                lstAssets.Add(objAsset) ' add the asset
                                For Each improvement As PhysicalAsset In DirectCast(objAsset, PhysicalAsset).AllImprovements
                                    If improvement.AcquisitionDate <= ReportEndDate AndAlso (improvement.SaleDate = Nothing OrElse improvement.SaleDate > ReportEndDate) Then
                                        lstAssets.Add(improvement) ' add the improvements
                                    End If
                                Next
                            End If

                        Else
                            ' A master that is no longer held may still have improvements held at
                            ' the end date, and those are added on their own. Non-master assets
                            ' are never added directly in any branch; they only enter through a
                            ' master's AllImprovements.
                            If DirectCast(objAsset, PhysicalAsset).IsMaster Then

                                For Each improvement As PhysicalAsset In DirectCast(objAsset, PhysicalAsset).AllImprovements
                                    If improvement.AcquisitionDate <= ReportEndDate AndAlso (improvement.SaleDate = Nothing OrElse improvement.SaleDate > ReportEndDate) Then
                                        lstAssets.Add(improvement) ' add the improvements
                                    End If
                                Next

                            End If
                        End If
                    End If
                Next

            ' The class code is trimmed and upper-cased only to recognise ALL; a specific code is
            ' then matched exactly as passed in.
            Case "FIN"
                Select Case ArgAssetClassCode.Trim.ToUpper
                    Case "ALL"
                        For Each objAsset As Asset In ArgEntity.AssetCollection.Items
                            ' Unlike the ALL type branch, this loop skips non-financial assets
                            ' through the TypeOf test instead of casting them.
                            If Not TypeOf objAsset Is Cash Then
                                If TypeOf objAsset Is FinancialBase Then
                                    If TypeOf objAsset Is FinancialStandard Then
                                        If DirectCast(objAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate) <> 0 Then  ' we are only interested in assets whith units
                                            lstAssets.Add(objAsset)
                                        End If
                                    ElseIf TypeOf objAsset Is FinancialDerivative Then
                                        ' we are only interested in derivatives taken at the reporting date, with units at the report end date
                                        If (DirectCast(objAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate) > 0 AndAlso DirectCast(objAsset, FinancialDerivative).DerivativeAction = DerivativeAction.Take) Then
                                            lstAssets.Add(objAsset)
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Case Else
                        ' This branch has no Cash test; only the class number and the
                        ' standard/derivative rules decide inclusion.
                        Dim strAssetClassCode As String = ArgAssetClassCode
                        For Each objAsset As Asset In ArgEntity.AssetCollection.Items
                            ' if the asset is of the currently selected asset Class
                            If objAsset.AssetClassNumber = strAssetClassCode Then
                                If TypeOf objAsset Is FinancialBase Then
                                    If TypeOf objAsset Is FinancialStandard Then
                                        If DirectCast(objAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate) <> 0 Then  ' we are only interested in assets whith units
                                            lstAssets.Add(objAsset)
                                        End If
                                    ElseIf TypeOf objAsset Is FinancialDerivative Then
                                        ' we are only interested in derivatives taken at the reporting date, with units at the report end date
                                        If (DirectCast(objAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate) > 0 AndAlso DirectCast(objAsset, FinancialDerivative).DerivativeAction = DerivativeAction.Take) Then
                                            lstAssets.Add(objAsset)
                                        End If
                                    End If
                                End If
                            End If
                        Next
                End Select

            ' Uses the same held-at-end-date and master/improvement rules as the ALL branch, but
            ' only for PhysicalAsset items.
            Case "PHY"

                Select Case ArgAssetClassCode.Trim.ToUpper
                    Case "ALL"
                        For Each objAsset As Asset In ArgEntity.AssetCollection.Items
                            If TypeOf objAsset Is PhysicalAsset Then
                                If DirectCast(objAsset, PhysicalAsset).AcquisitionDate <= ReportEndDate AndAlso (DirectCast(objAsset, PhysicalAsset).SaleDate = Nothing OrElse DirectCast(objAsset, PhysicalAsset).SaleDate > ReportEndDate) Then
                                    ' we are only interested in assets that where acquired before
                                    ' the end of the reporting period and that where not sold before the end of the period
                                    If DirectCast(objAsset, PhysicalAsset).IsMaster Then
                                        lstAssets.Add(objAsset) ' add the asset
                                        For Each improvement As PhysicalAsset In DirectCast(objAsset, PhysicalAsset).AllImprovements
                                            If improvement.AcquisitionDate <= ReportEndDate AndAlso (improvement.SaleDate = Nothing OrElse improvement.SaleDate > ReportEndDate) Then
                                                lstAssets.Add(improvement) ' add the improvements
                                            End If
                                        Next
                                    End If
                                Else
                                    If DirectCast(objAsset, PhysicalAsset).IsMaster Then
                                        For Each improvement As PhysicalAsset In DirectCast(objAsset, PhysicalAsset).AllImprovements
                                            If improvement.AcquisitionDate <= ReportEndDate AndAlso (improvement.SaleDate = Nothing OrElse improvement.SaleDate > ReportEndDate) Then
                                                lstAssets.Add(improvement) ' add the improvements
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        Next

                    Case Else
                        For Each objAsset As Asset In ArgEntity.AssetCollection.Items
                            ' if the asset is of the currently selected asset Class
                            If objAsset.AssetClassNumber = ArgAssetClassCode Then

                                If TypeOf objAsset Is PhysicalAsset Then
                                    If DirectCast(objAsset, PhysicalAsset).AcquisitionDate <= ReportEndDate AndAlso (DirectCast(objAsset, PhysicalAsset).SaleDate = Nothing OrElse DirectCast(objAsset, PhysicalAsset).SaleDate > ReportEndDate) Then
                                        ' we are only interested in assets that where acquired before
                                        ' the end of the reporting period and that where not sold before the end of the period
                                        If DirectCast(objAsset, PhysicalAsset).IsMaster Then
                                            lstAssets.Add(objAsset) ' add the asset
                                            For Each improvement As PhysicalAsset In DirectCast(objAsset, PhysicalAsset).AllImprovements
                                                If improvement.AcquisitionDate <= ReportEndDate AndAlso (improvement.SaleDate = Nothing OrElse improvement.SaleDate > ReportEndDate) Then
                                                    lstAssets.Add(improvement) ' add the improvements
                                                End If
                                            Next
                                        End If
                                    Else
                                        If DirectCast(objAsset, PhysicalAsset).IsMaster Then
                                            For Each improvement As PhysicalAsset In DirectCast(objAsset, PhysicalAsset).AllImprovements
                                                If improvement.AcquisitionDate <= ReportEndDate AndAlso (improvement.SaleDate = Nothing OrElse improvement.SaleDate > ReportEndDate) Then
                                                    lstAssets.Add(improvement) ' add the improvements
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                        Next
                End Select
        End Select

        ' create a dataset
        ArgRef.UpdateSetMaxValue(lstAssets.Count + 4)
        Dim datAssets As New ChangeInMarketValueSet
        ' for all of the assets
        For Each objAsset As Asset In lstAssets

            ArgRef.UpdateSetProgress("Asset: " & objAsset.ToString)

            Dim drCur As DataRow
            ' get the main data for the asset (type independent)
            drCur = datAssets.Tables(0).NewRow
            drCur("AssetClassNumber") = objAsset.AssetClassNumber
            drCur("AssetClassDescriptor") = ArgEntity.AssetClassCollection.GetByTypeNumber(objAsset.AssetClassNumber).Name

            If TypeOf objAsset Is PhysicalAsset Then
                ' if the asset is a physical asset
                Dim objCurrentPhysicalAsset As PhysicalAsset = DirectCast(objAsset, PhysicalAsset)

                ' get the asset characteristics:
                drCur("AssetCode") = objCurrentPhysicalAsset.ShortName
                drCur("AssetDescriptor") = objCurrentPhysicalAsset.ShortName
                drCur("AssetName") = objCurrentPhysicalAsset.ShortName
                ' Because a physical asset counts as one unit, its revaluation NewValue is used
                ' directly as the whole-asset value.
                drCur("AssetNumberOfUnits") = 1 ' They are considered/treated as being one item

                ' process start and end values (totals)
                drCur("AssetStartDate") = Utilities.FormatDateAsString(GetStartRevaluation(objCurrentPhysicalAsset).RevaluationDate)
                drCur("AssetStartValue") = Utilities.FormatAsLocalCurrency(GetStartRevaluation(objCurrentPhysicalAsset).NewValue, 2)
                drCur("AssetEndDate") = Utilities.FormatDateAsString(GetEndRevaluation(objCurrentPhysicalAsset).RevaluationDate)
                drCur("AssetEndValue") = Utilities.FormatAsLocalCurrency(GetEndRevaluation(objCurrentPhysicalAsset).NewValue, 2)

                Try
                    ' AssetChangePercentage throws when the start value is zero, which shows
                    ' "n/a". Otherwise the Decimal is converted without rounding, unlike the
                    ' four-decimal class percentage.
                    drCur("AssetChangePerc") = CType(AssetChangePercentage(objCurrentPhysicalAsset), String) & " %"
                Catch ex As Exception
                    drCur("AssetChangePerc") = "n/a"
                End Try
                drCur("AssetChangeDollar") = Utilities.FormatAsLocalCurrency(AssetChangedDollar(objCurrentPhysicalAsset), 2)
                ' calculate the total start and end value (asset class)
                Dim decCurrentTotalStartValue, decCurrentTotalEndValue As Decimal
                ' Class sums cover every selected asset with this class number, physical or
                ' financial, and come from the memo after the first row of the class.
                decCurrentTotalStartValue = ClassStartValue(objCurrentPhysicalAsset.AssetClassNumber, lstAssets)
                decCurrentTotalEndValue = ClassEndValue(objCurrentPhysicalAsset.AssetClassNumber, lstAssets)
                drCur("AssetClassStartValue") = Utilities.FormatAsLocalCurrency(decCurrentTotalStartValue, 2)
                drCur("AssetClassEndValue") = Utilities.FormatAsLocalCurrency(decCurrentTotalEndValue, 2)
                ' calculate percentage (asset class)
                If decCurrentTotalStartValue <> 0 Then  ' avoid division by 0 !
                    ' For example, a class start of 200000 and end of 230000 gives (1.15 - 1) *
                    ' 100 = 15.0000 %.
                    drCur("AssetClassChangePerc") = Utilities.FormatNumber(((decCurrentTotalEndValue / decCurrentTotalStartValue) - 1) * 100, 4, True) & " %"
                Else
                    drCur("AssetClassChangePerc") = "n/a"
                End If
                drCur("AssetClassChangeDollart") = Utilities.FormatAsLocalCurrency(decCurrentTotalEndValue - decCurrentTotalStartValue, 2)

            Else ' if we are dealing with financial assets
                ' get the asset characteristics:
                Dim objCurrentFinancialAsset As FinancialBase = DirectCast(objAsset, FinancialBase)

                ' get the asset characteristics:
                drCur("AssetCode") = objCurrentFinancialAsset.Code
                drCur("AssetDescriptor") = objCurrentFinancialAsset.Code & "   (" & objCurrentFinancialAsset.ShortName & ")"
                drCur("AssetName") = objCurrentFinancialAsset.ToString
                ' Units held at the end date also scale the start value, so a financial row's
                ' change reflects the per-unit value movement of the current holding, not
                ' purchases or sales during the period.
                drCur("AssetNumberOfUnits") = objCurrentFinancialAsset.NumberOfUnitsOwned(ReportEndDate)

                ' process start and end values (totals)
                drCur("AssetStartDate") = Utilities.FormatDateAsString(GetStartRevaluation(objCurrentFinancialAsset).RevaluationDate)
                ' For example, 100 units with an adjusted start value of 10.00 per unit and an end
                ' value of 12.50 give 1000.00 at the start and 1250.00 at the end, a change of
                ' 250.00.
                drCur("AssetStartValue") = Utilities.FormatAsLocalCurrency(GetStartRevaluation(objCurrentFinancialAsset).NewValue * objCurrentFinancialAsset.NumberOfUnitsOwned(ReportEndDate), 2)
                drCur("AssetEndDate") = Utilities.FormatDateAsString(GetEndRevaluation(objCurrentFinancialAsset).RevaluationDate)
                drCur("AssetEndValue") = Utilities.FormatAsLocalCurrency(GetEndRevaluation(objCurrentFinancialAsset).NewValue * objCurrentFinancialAsset.NumberOfUnitsOwned(ReportEndDate), 2)

                Try
                    drCur("AssetChangePerc") = CType(AssetChangePercentage(objCurrentFinancialAsset), String) & " %"
                Catch ex As Exception
                    drCur("AssetChangePerc") = "n/a"
                End Try
                drCur("AssetChangeDollar") = Utilities.FormatAsLocalCurrency(AssetChangedDollar(objCurrentFinancialAsset), 2)
                ' calculate the total start and end value (block)
                Dim objBlock As FinancialBlock = FinancialAssetHelper.FinancialBlock(objCurrentFinancialAsset.AssetClassNumber, objCurrentFinancialAsset.Code, ReportEndDate, Nothing)
                objBlock.Gather(ReportEndDate)
                Dim decCurrentTotalStartValue, decCurrentTotalEndValue As Decimal
                ' Assets sharing a class and code share one memo entry, so later assets of the
                ' same block reuse the first computed sum.
                decCurrentTotalStartValue = BlockStartValue(objBlock)
                drCur("BlockStartValue") = Utilities.FormatAsLocalCurrency(decCurrentTotalStartValue, 2)
                decCurrentTotalEndValue = BlockEndValue(objBlock)
                drCur("BlockEndValue") = Utilities.FormatAsLocalCurrency(decCurrentTotalEndValue, 2)
                ' calculate percentage (block)
                Try
                    ' A negative block start, such as a net short position, flips the sign. For
                    ' example, a start of -1000 and an end of -800 give (0.8 - 1) * 100 = -20,
                    ' shown as 20.0000 %. A zero start divides by zero and lands in the Catch as
                    ' "n/a".
                    If decCurrentTotalStartValue >= 0 Then
                        drCur("BlockChangePerc") = Utilities.FormatNumber(((decCurrentTotalEndValue / BlockStartValue(objBlock)) - 1) * 100, 4, True) & " %"
                    Else
                        drCur("BlockChangePerc") = Utilities.FormatNumber((-1 * ((decCurrentTotalEndValue / BlockStartValue(objBlock)) - 1) * 100), 4, True) & " %"
                    End If
                Catch ex As Exception
                    drCur("BlockChangePerc") = "n/a"
                End Try


                ' Both calls hit the memo tables filled just above, so no block sum is recomputed
                ' here.
                drCur("BlockChangeDollar") = Utilities.FormatAsLocalCurrency(BlockEndValue(objBlock) - BlockStartValue(objBlock), 2)

                ' calculate the total start and end value (asset class)
                decCurrentTotalStartValue = ClassStartValue(objCurrentFinancialAsset.AssetClassNumber, lstAssets)
                decCurrentTotalEndValue = ClassEndValue(objCurrentFinancialAsset.AssetClassNumber, lstAssets)
                drCur("AssetClassStartValue") = Utilities.FormatAsLocalCurrency(decCurrentTotalStartValue, 2)
                drCur("AssetClassEndValue") = Utilities.FormatAsLocalCurrency(decCurrentTotalEndValue, 2)
                ' calculate percentage (asset class)
                Try
                    ' Unlike the physical branch, there is no explicit zero test here; Decimal
                    ' division by zero raises DivideByZeroException, which the Catch turns into
                    ' "n/a".
                    drCur("AssetClassChangePerc") = Utilities.FormatNumber(((decCurrentTotalEndValue / decCurrentTotalStartValue) - 1) * 100, 4, True) & " %"
                Catch ex As Exception
                    drCur("AssetClassChangePerc") = "n/a"
                End Try
                drCur("AssetClassChangeDollart") = Utilities.FormatAsLocalCurrency(decCurrentTotalEndValue - decCurrentTotalStartValue, 2)
            End If
            ' add the new row for the asset
            datAssets.Tables(0).Rows.Add(drCur)
            ' repeat until all assets are processed
            datAssets.AcceptChanges()

        Next

        ' calculate and insert the total row

        datAssets = InsertTotals(datAssets, lstAssets)

        Return datAssets

    End Function

    ''' <summary>
    ''' Returns a Revaluation whose NewValue is the whole-asset value for a physical asset and the
    ''' per-unit value for a financial one. The object may be built on the fly instead of read from
    ''' the asset's collection.
    ''' </summary>
    Private Shared Function GetStartRevaluation(ByVal ArgAsset As Asset) As Revaluation

        Dim tmpDateOne As Date = ReportStartDate

        If TypeOf ArgAsset Is PhysicalAsset Then
            ' physical
            If tmpDateOne <= DirectCast(ArgAsset, PhysicalAsset).AcquisitionDate Then ' the value of the asset on the report start date is its value at acquisition
                Dim decAcquisitionValue As Decimal = DirectCast(ArgAsset, PhysicalAsset)(DirectCast(ArgAsset, PhysicalAsset).AcquisitionDate)
                Return New Revaluation(DirectCast(ArgAsset, PhysicalAsset).AcquisitionDate, ArgAsset, decAcquisitionValue, Nothing)
            Else
                Return ArgAsset.RevaluationCollection.GetRevaluation(tmpDateOne)
                ' thanks to the UI, we know that there is always a revaluation a day in the past.
            End If
        Else
            ' financial
            ' But we must account for the amortisation between begin date and report start date
            Dim decRevaluatedUnitStartValue As Decimal = DirectCast(ArgAsset, FinancialBase).AdjustedStartingMarketValuePerUnit(ReportStartDate, ReportEndDate)

            ' Create a temporary revaluation for the asset on the report start date.
            Dim datRevaluationDate As Date = Nothing

            ' For a holding bought or a derivative taken after the report start, the start date
            ' shown is that purchase or taken date; otherwise it is the date of the valuation in
            ' effect on the report start date.
            If TypeOf ArgAsset Is FinancialStandard Then
                If DirectCast(ArgAsset, FinancialStandard).PurchaseDate > ReportStartDate Then
                    datRevaluationDate = DirectCast(ArgAsset, FinancialStandard).PurchaseDate
                Else
                    datRevaluationDate = ArgAsset.GetValueOn(ReportStartDate).RevaluationDate
                End If
            ElseIf TypeOf ArgAsset Is FinancialDerivative Then
                If DirectCast(ArgAsset, FinancialDerivative).DateTakenOrWritten > ReportStartDate Then
                    datRevaluationDate = DirectCast(ArgAsset, FinancialDerivative).DateTakenOrWritten
                Else
                    datRevaluationDate = ArgAsset.GetValueOn(ReportStartDate).RevaluationDate
                End If
            Else
                datRevaluationDate = ArgAsset.GetValueOn(ReportStartDate).RevaluationDate
            End If

            ' The value is the adjusted per-unit figure, while the date comes from the rule above,
            ' so the date and value may come from different sources.
            Dim tmpRevaluation As New Revaluation(datRevaluationDate, ArgAsset, decRevaluatedUnitStartValue, Nothing)
            Return tmpRevaluation
        End If

    End Function

    ''' <summary>
    ''' Reads the revaluation in effect at the report end date straight from the asset's collection,
    ''' with no adjustment, so it is per-unit for financials and whole-asset for physical assets.
    ''' </summary>
    Private Shared Function GetEndRevaluation(ByVal ArgAsset As Asset) As Revaluation
        Return ArgAsset.RevaluationCollection.GetRevaluation(ReportEndDate)
    End Function

    ''' <summary>
    ''' Gives the percentage change from start to end for one asset, scaled by end-date units for
    ''' financials. It throws when the start value is zero, and CreateDataSet catches that to show
    ''' "n/a".
    ''' </summary>
    Private Shared Function AssetChangePercentage(ByVal ArgAsset As Asset) As Decimal
        Try
            If TypeOf ArgAsset Is PhysicalAsset Then
                ' physical
                Dim decTotalStartValue, decTotalEndValue As Decimal
                decTotalStartValue = GetStartRevaluation(ArgAsset).NewValue
                decTotalEndValue = GetEndRevaluation(ArgAsset).NewValue
                If Not decTotalStartValue = 0 Then  ' avoid division by 0 !
                    Return ((decTotalEndValue / decTotalStartValue) - 1) * 100
                Else
                    Throw New Exception()
                End If
            Else ' if financial
                Dim decTotalStartValue, decTotalEndValue As Decimal
                Dim objCurrentFinancial As FinancialBase = CType(ArgAsset, FinancialBase)
                decTotalStartValue = GetStartRevaluation(objCurrentFinancial).NewValue * objCurrentFinancial.NumberOfUnitsOwned(ReportEndDate)
                decTotalEndValue = GetEndRevaluation(objCurrentFinancial).NewValue * objCurrentFinancial.NumberOfUnitsOwned(ReportEndDate)
                If Not decTotalStartValue = 0 Then  ' avoid division by 0 !
                    ' A negative unit count flips the sign. For example, -100 units moving from 10
                    ' to 12 per unit give -1000 to -1200, a ratio of 1.2, shown as -20.
                    If objCurrentFinancial.NumberOfUnitsOwned(ReportEndDate) < 0 Then
                        Return -1 * (((decTotalEndValue / decTotalStartValue) - 1) * 100)
                    Else
                        Return ((decTotalEndValue / decTotalStartValue) - 1) * 100
                    End If
                Else
                    Throw New Exception()
                End If
            End If
        Catch ex As Exception

            ' Any exception, including the zero-start one thrown above, goes back to the caller.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Gives end value minus start value, with no division, so a zero start still gives a result.
    ''' For example, a physical asset valued 150000 at the start and 140000 at the end gives -10000.
    ''' </summary>
    Private Shared Function AssetChangedDollar(ByVal ArgAsset As Asset) As Decimal
        If TypeOf ArgAsset Is PhysicalAsset Then
            ' physical
            Dim decTotalStartValue, decTotalEndValue As Decimal
            decTotalStartValue = GetStartRevaluation(ArgAsset).NewValue
            decTotalEndValue = GetEndRevaluation(ArgAsset).NewValue
            Return decTotalEndValue - decTotalStartValue
        Else ' if financial
            Dim decTotalStartValue, decTotalEndValue As Decimal
            Dim objCurrentFinancial As FinancialBase = CType(ArgAsset, FinancialBase)
            decTotalStartValue = GetStartRevaluation(objCurrentFinancial).NewValue * objCurrentFinancial.NumberOfUnitsOwned(ReportEndDate)
            decTotalEndValue = GetEndRevaluation(objCurrentFinancial).NewValue * objCurrentFinancial.NumberOfUnitsOwned(ReportEndDate)
            Return decTotalEndValue - decTotalStartValue
        End If
    End Function

    ''' <summary>
    ''' Sums start value times end-date units over the block's own Assets, which come from the block
    ''' lookup, not from the report's selected list.
    ''' </summary>
    Private Shared Function BlockStartValue(ByVal ArgBlock As FinancialBlock) As Decimal
        If hshStartValuesOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CDec(hshStartValuesOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code))
        Else

            Dim decResult As Decimal
            For Each objCurrentAsset As FinancialBase In ArgBlock.Assets
                decResult += GetStartRevaluation(objCurrentAsset).NewValue * objCurrentAsset.NumberOfUnitsOwned(ReportEndDate)
            Next

            ' Recorded under the same concatenated key that was tested above, so each block is
            ' summed at most once per report.
            hshStartValuesOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decResult)

            Return decResult
        End If
    End Function

    ''' <summary>
    ''' Mirrors BlockStartValue using end revaluations, with its own memo table.
    ''' </summary>
    Private Shared Function BlockEndValue(ByVal ArgBlock As FinancialBlock) As Decimal
        If hshEndValuesOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CDec(hshEndValuesOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code))
        Else

            Dim decResult As Decimal
            For Each objCurrentAsset As FinancialBase In ArgBlock.Assets
                decResult += GetEndRevaluation(objCurrentAsset).NewValue * objCurrentAsset.NumberOfUnitsOwned(ReportEndDate)
            Next

            hshEndValuesOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decResult)

            Return decResult
        End If
    End Function

    ''' <summary>
    ''' Sums the start values of the given assets whose class number equals ArgType exactly. Once
    ''' cached, a later call returns the stored sum even if a different list is passed.
    ''' </summary>
    Private Shared Function ClassStartValue(ByVal ArgType As String, ByVal ArgAssets As ArrayList) As Decimal
        If hshStartValuesOfClasses.ContainsKey(ArgType) Then
            Return CDec(hshStartValuesOfClasses(ArgType))
        Else
            Dim decResult As Decimal
            For Each objCurrentAsset As Asset In ArgAssets
                If objCurrentAsset.AssetClassNumber.Equals(ArgType) Then
                    If TypeOf objCurrentAsset Is PhysicalAsset Then
                        decResult += GetStartRevaluation(objCurrentAsset).NewValue
                    Else
                        ' Financial assets are valued as per-unit start value times units owned at
                        ' the end date, the same measure as their rows.
                        decResult += GetStartRevaluation(objCurrentAsset).NewValue * DirectCast(objCurrentAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate)
                    End If
                End If
            Next
            hshStartValuesOfClasses.Add(ArgType, decResult)
            Return decResult
        End If
    End Function

    ''' <summary>
    ''' Mirrors ClassStartValue with end revaluations; both are always called with the same selected
    ''' list.
    ''' </summary>
    Private Shared Function ClassEndValue(ByVal ArgType As String, ByVal ArgAssets As ArrayList) As Decimal
        If hshEndValuesOfClasses.ContainsKey(ArgType) Then
            Return CDec(hshEndValuesOfClasses(ArgType))
        Else
            Dim decResult As Decimal
            For Each objCurrentAsset As Asset In ArgAssets
                ' if the asset is of the currently selected asset Class
                If objCurrentAsset.AssetClassNumber.Equals(ArgType) Then
                    If TypeOf objCurrentAsset Is PhysicalAsset Then
                        decResult += GetEndRevaluation(objCurrentAsset).NewValue
                    Else
                        decResult += GetEndRevaluation(objCurrentAsset).NewValue * DirectCast(objCurrentAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate)
                    End If
                End If
            Next
            hshEndValuesOfClasses.Add(ArgType, decResult)
            Return decResult
        End If
    End Function

    ''' <summary>
    ''' Computes the grand totals over all selected assets and writes them into every row, so each
    ''' row carries the report-wide figures.
    ''' </summary>
    Private Shared Function InsertTotals(ByVal ArgDataSet As ChangeInMarketValueSet, ByVal ArgAssets As ArrayList) As ChangeInMarketValueSet
        Dim decTotalStartValue, decTotalEndValue, decTotalChangePercentage As Decimal
        decTotalStartValue = TotalStartValue(ArgAssets)
        decTotalEndValue = TotalEndValue(ArgAssets)
        ' When the total start is zero, the percentage stays 0, but the rows below print "n/a"
        ' instead.
        If Not decTotalStartValue = 0 Then  ' avoid division by 0 !
            decTotalChangePercentage = ((decTotalEndValue / decTotalStartValue) - 1) * 100
        End If
        Dim decTotalChangeDollary As Decimal = decTotalEndValue - decTotalStartValue

        For Each objCurrentRow As DataRow In ArgDataSet.Tables(0).Rows

            objCurrentRow("TotalStartValue") = Utilities.FormatAsLocalCurrency(decTotalStartValue, 2)
            objCurrentRow("TotalEndValue") = Utilities.FormatAsLocalCurrency(decTotalEndValue, 2)

            If Not decTotalStartValue = 0 Then  ' avoid division by 0 !
                objCurrentRow("TotalChangePerc") = Utilities.FormatNumber(decTotalChangePercentage, 4, True) & " %"
            Else
                objCurrentRow("TotalChangePerc") = "n/a"
            End If
            objCurrentRow("TotalChangeDollar") = Utilities.FormatAsLocalCurrency(decTotalChangeDollary, 2)
        Next
        ' the change has been made to the dataset. We accept this change in order to keep all rows marked as "not changed".
        ' This permits us to add and later remove total rows without problems.
        ArgDataSet.AcceptChanges()

        Return ArgDataSet

    End Function

    ''' <summary>
    ''' Zero doubles as "not computed", so a list whose start values sum to zero is summed again on
    ''' every call; the field is reset to zero by CreateDataSet.
    ''' </summary>
    Private Shared Function TotalStartValue(ByVal ArgAssets As ArrayList) As Decimal
        If Not decTotalStartValue = 0 Then
            Return decTotalStartValue
        Else
            Dim decResult As Decimal
            For Each objCurrentAsset As Asset In ArgAssets
                If TypeOf objCurrentAsset Is PhysicalAsset Then
                    decResult += GetStartRevaluation(objCurrentAsset).NewValue
                Else
                    decResult += GetStartRevaluation(objCurrentAsset).NewValue * DirectCast(objCurrentAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate)
                End If
            Next
            ' Cached for any later call during the same report.
            decTotalStartValue = decResult
            Return decResult
        End If
    End Function

    ''' <summary>
    ''' Mirrors TotalStartValue with end revaluations, with the same zero-as-not-computed rule.
    ''' </summary>
    Private Shared Function TotalEndValue(ByVal ArgAssets As ArrayList) As Decimal
        If Not decTotalEndValue = 0 Then
            Return decTotalEndValue
        Else
            Dim decResult As Decimal
            For Each objCurrentAsset As Asset In ArgAssets
                If TypeOf objCurrentAsset Is PhysicalAsset Then
                    decResult += GetEndRevaluation(objCurrentAsset).NewValue
                Else
                    decResult += GetEndRevaluation(objCurrentAsset).NewValue * DirectCast(objCurrentAsset, FinancialBase).NumberOfUnitsOwned(ReportEndDate)
                End If
            Next
            decTotalEndValue = decResult
            Return decResult
        End If
    End Function

#End Region

End Class
