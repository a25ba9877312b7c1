''' <summary>
''' Builds a DepreciationScheduleSet for a report from an entity's physical assets. CreateReportSet
''' gets an ordered asset list from OrganizeIntoSequence. For each asset it writes one PhysicalAsset
''' row, then DepreciationItem rows whose parentassetid ties them back to that asset. Progress is
''' pushed to the FrmReportProgress form once per asset, and changes are accepted before the set is
''' returned. Money values are stored as local-currency strings with two decimals, and dates as
''' formatted strings.
''' </summary>
Public Class AssetDepreciationInfo

#Region " Member Routines "

    Public Shared Function CreateReportSet(ByVal ArgRef As FrmReportProgress, _
                                            ByVal ArgEntity As Entity, _
                                            ByVal ArgBlnIncludeNonDep As Boolean) As DepreciationScheduleSet

        Dim ReturnDS As New DepreciationScheduleSet
        Dim CollationOfAssets As New ArrayList

        ' The list is ordered with each master followed by its improvements, so rows are added to
        ' the tables in that order.
        CollationOfAssets = OrganizeIntoSequence(ArgEntity, ArgBlnIncludeNonDep)

        ' Update progress counter
        ArgRef.UpdateSetMaxValue(CollationOfAssets.Count + 5)
        Dim nextMasterRow As DataRow
        For Each AnAsset As PhysicalAsset In CollationOfAssets

            ' Update progress help text and bar
            ArgRef.UpdateSetProgress(AnAsset.ToString())
            ' Add Master Asset to Main Table
            nextMasterRow = ReturnDS.Tables("PhysicalAsset").NewRow()


            ' Master rows fill only id and shortname. Improvement rows also fill subid and a
            ' subshortname that appends the parent's short name, found by ImprovementParentID in
            ' the entity's asset collection.
            If AnAsset.IsMaster Then
                nextMasterRow("id") = AnAsset.ID
                nextMasterRow("shortname") = AnAsset.ShortName
            Else
                nextMasterRow("subid") = AnAsset.ID
                nextMasterRow("subshortname") = AnAsset.ShortName & " - improvement of " & CType(ArgEntity.AssetCollection.GetObjectById(AnAsset.ImprovementParentID), PhysicalAsset).ShortName
                nextMasterRow("id") = AnAsset.ID
            End If

            nextMasterRow("dateofacq") = Utilities.FormatDateAsString(AnAsset.AcquisitionDate)
            nextMasterRow("originalcost") = Utilities.FormatAsLocalCurrency(AnAsset.RevaluationCollection.OriginalPrice, 2)
            nextMasterRow("writtendownvalue") = Utilities.FormatAsLocalCurrency(AnAsset.WrittenDownValue, 2)
            nextMasterRow("accdep") = Utilities.FormatAsLocalCurrency(AnAsset.AccumulatedDepreciation, 2)
            nextMasterRow("typenumber") = AnAsset.AssetClassNumber
            ' The class name comes from the entity's class collection, keyed by the asset's type
            ' number.
            nextMasterRow("typestring") = ArgEntity.AssetClassCollection.GetByTypeNumber(AnAsset.AssetClassNumber).Name
            ReturnDS.Tables("PhysicalAsset").Rows.Add(nextMasterRow)

            ' Add Depreciation Schedule for Master Asset if it exists
            If AnAsset.DepreciationSchedule IsNot Nothing Then

                ' A schedule that exists but has no items adds no item rows, unlike a missing
                ' schedule, which gets a placeholder row.
                If AnAsset.DepreciationSchedule.Items.Count > 0 Then
                    For Each anItem As DepreciationItem In AnAsset.DepreciationSchedule.Items
                        ' Add depreciation schedule item to Schedule Table
                        Dim nextItemRow As DataRow = ReturnDS.Tables("DepreciationItem").NewRow
                        nextItemRow("id") = anItem.ID
                        nextItemRow("description") = anItem.Description
                        nextItemRow("dateofacq") = Utilities.FormatDateAsString(AnAsset.AcquisitionDate)
                        nextItemRow("cost") = Utilities.FormatAsLocalCurrency(anItem.Cost, 2)
                        nextItemRow("effectivelife") = anItem.EffectiveLifeInYears & " yrs"
                        nextItemRow("depmethod") = anItem.DepreciationTypeString
                        Try
                            ' The opening value is the adjustable value minus the depreciation
                            ' PerformDepreciation returns at the entity's start of period. For
                            ' example, a value of 1000 with 200 depreciation gives 800.
                            nextItemRow("owdv") = Utilities.FormatAsLocalCurrency(anItem.OpeningAdjustableValue - anItem.PerformDepreciation(ArgEntity.StartOfPeriod, False, False, False, False), 2)
                        Catch
                            ' Any exception from the first call falls back to depreciating from
                            ' the asset's acquisition date. This retry has no guard, so a second
                            ' failure leaves the method.
                            nextItemRow("owdv") = Utilities.FormatAsLocalCurrency(anItem.OpeningAdjustableValue - anItem.PerformDepreciation(AnAsset.AcquisitionDate, False, False, False, False), 2)
                        End Try
                        nextItemRow("thrutodate") = Utilities.FormatDateAsString(anItem.DepreciatedThroughToDate)
                        ' The closing value is the item's current adjustable value. Accumulated
                        ' depreciation is cost minus that value, so a cost of 1500 with a value of
                        ' 900 gives 600.
                        nextItemRow("cwdv") = Utilities.FormatAsLocalCurrency(anItem.OpeningAdjustableValue, 2)
                        nextItemRow("accdep") = Utilities.FormatAsLocalCurrency(anItem.Cost - anItem.OpeningAdjustableValue, 2)
                        nextItemRow("percentage") = anItem.PercentageRate & " %"
                        nextItemRow("parentassetid") = anItem.AssetID

                        ReturnDS.Tables("DepreciationItem").Rows.Add(nextItemRow)

                    Next
                End If
            Else
                ' With no schedule at all, one placeholder row is added. Its message is split
                ' across the description and dateofacq columns, so the two read together when
                ' shown side by side.
                Dim nextItemRow As DataRow = ReturnDS.Tables("DepreciationItem").NewRow
                nextItemRow("parentassetid") = AnAsset.ID
                nextItemRow("description") = "<No Depreciation Schedule"
                nextItemRow("dateofacq") = "Defined>"

                ReturnDS.Tables("DepreciationItem").Rows.Add(nextItemRow)
            End If


        Next

        'Make Changes
        ReturnDS.AcceptChanges()

        ' Because AcceptChanges ran, every row in the returned set is in the Unchanged state.
        Return ReturnDS

    End Function

    ''' <summary>
    ''' Only master physical assets are walked at the top level. Improvements are reached solely
    ''' through each master's AllImprovements, so an improvement is not added twice. Assets that are
    ''' not PhysicalAsset are ignored.
    ''' </summary>
    Private Shared Function OrganizeIntoSequence(ByVal ArgEntity As Entity, ByVal ArgBlnIncludeNonDep As Boolean) As ArrayList

        Dim ReturnAL As New ArrayList


        For Each anAsset As Asset In ArgEntity.AssetCollection.Items
            ' Is this asset a physical asset ?
            If TypeOf anAsset Is PhysicalAsset Then
                ' Yes, this is a physical asset
                Dim aPhysicalAsset As PhysicalAsset = CType(anAsset, PhysicalAsset)

                ' Is this physical asset a master asset ?
                If aPhysicalAsset.IsMaster Then
                    ' Yes, this is a master Asset
                    If ArgBlnIncludeNonDep = False Then
                        ' When non-depreciating assets are excluded, an asset is kept only if it
                        ' has a schedule with at least one item.
                        If (aPhysicalAsset.DepreciationSchedule IsNot Nothing AndAlso aPhysicalAsset.DepreciationSchedule.Items.Count > 0) Then
                            ReturnAL.Add(aPhysicalAsset)
                        End If
                    Else
                        ReturnAL.Add(aPhysicalAsset)
                    End If
                    ' Now add all this assets Improvements to the collection
                    For Each anImprovement As PhysicalAsset In aPhysicalAsset.AllImprovements
                        ' Add improvement asset
                        If ArgBlnIncludeNonDep = False Then
                            ' Improvements are filtered on their own, so an improvement can be
                            ' listed even when its master was dropped.
                            If (anImprovement.DepreciationSchedule IsNot Nothing AndAlso anImprovement.DepreciationSchedule.Items.Count > 0) Then
                                ReturnAL.Add(anImprovement)
                            End If
                        Else
                            ReturnAL.Add(anImprovement)
                        End If
                    Next
                End If
            End If
        Next


        ' An entity with no qualifying assets yields an empty list, and the report set then has no
        ' rows.
        Return ReturnAL


    End Function

#End Region

End Class
