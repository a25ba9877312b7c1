''' <summary>
''' Holds allocation units in a Hashtable keyed by each unit's Name at the time it is added, and
''' sums, looks up, sorts and edits them. Add skips a name already present, so the first unit with
''' that name stays. UpdateLabel renames a label here and then applies the same rename to every
''' asset's table and every asset class's default table through GlobalValues.CurrentEntity.
''' FullTable returns the live Hashtable, and UpdateLabel edits the other tables directly through
''' it.
''' </summary>
<System.Serializable()> Public Class AssetAllocationTable
    Private ObjTransactionLock As New Object
    Private hshTable As New Hashtable
    Public Sub Add(ByVal Unit As AssetAllocationUnit)
        If Not hshTable.ContainsKey(Unit.Name) Then hshTable.Add(Unit.Name, Unit)
    End Sub
    ''' <summary>
    ''' Compares each unit's Name with an ordinal, case-sensitive match instead of looking up the
    ''' key, and returns Nothing when no unit matches.
    ''' </summary>
    Public Function GetUnit(ByVal Name As String) As AssetAllocationUnit
        For Each Item As AssetAllocationUnit In hshTable.Values
            If Item.Name.Equals(Name) Then Return Item
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Sums Percentage over all units, so units at 60 and 40 give 100 and an empty table gives 0.
    ''' </summary>
    Public Function Total() As Decimal
        Total = 0
        For Each Item As AssetAllocationUnit In hshTable.Values
            Total = Total + Item.Percentage
        Next
    End Function
    Public Sub Clear()
        hshTable.Clear()
    End Sub
    Public ReadOnly Property FullTable() As Hashtable
        Get
            Return hshTable
        End Get

    End Property
    Public Sub UpdateLabel(ByVal StrOldLab As String, ByVal StrNewLab As String)
        Dim ObjTest As AssetAllocationUnit
        Dim ArrAssetClasses As ArrayList

        ' With no old label, ObjTest stays Nothing and the Else branch adds the new label at 0
        ' percent.
        If Not StrOldLab Is Nothing Then ObjTest = hshTable(StrOldLab)

        'not empty
        If Not ObjTest Is Nothing Then
            ' Name is changed after re-keying, so the unit stays under the old label with its old
            ' Name if the new label is already a key. Hashtable.Add throws in that case.
            hshTable.Remove(StrOldLab)
            If hshTable.ContainsKey(StrNewLab) Then hshTable.Add(StrOldLab, ObjTest)
            hshTable.Add(StrNewLab, ObjTest)
            ObjTest.Name = StrNewLab
        Else 'empty
            hshTable.Add(StrNewLab, New AssetAllocationUnit(StrNewLab, 0))
        End If

        'update all other asset allocation tables
        Dim DecHold As Decimal
        ' An asset holding the old label gets it replaced by the new label with the same
        ' Percentage, so Equity at 40 becomes Growth at 40. An asset without the old label gets
        ' the new label at 0. Add leaves an asset's existing unit in place if it already has the
        ' new label.
        For Each ObjAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If StrOldLab IsNot Nothing AndAlso ObjAsset.AssetAllocationTable.FullTable.ContainsKey(StrOldLab) Then
                DecHold = CType(ObjAsset.AssetAllocationTable.FullTable(StrOldLab), AssetAllocationUnit).Percentage
                ObjAsset.AssetAllocationTable.FullTable.Remove(StrOldLab)
                ObjAsset.AssetAllocationTable.Add(New AssetAllocationUnit(StrNewLab, DecHold))
            Else
                ObjAsset.AssetAllocationTable.Add(New AssetAllocationUnit(StrNewLab, 0))
            End If
        Next

        ' Only the classes whose existing unit was renamed are passed to UpdateAllocation.
        ArrAssetClasses = New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        ArrAssetClasses.Sort()

        Dim DecHoldAC As Decimal
        For Each ObjAC As AssetClass In ArrAssetClasses
            If StrOldLab IsNot Nothing AndAlso ObjAC.DefaultAssetAllocationTable.FullTable.ContainsKey(StrOldLab) Then
                DecHoldAC = CType(ObjAC.DefaultAssetAllocationTable.FullTable(StrOldLab), AssetAllocationUnit).Percentage
                ObjAC.DefaultAssetAllocationTable.FullTable.Remove(StrOldLab)
                ObjAC.DefaultAssetAllocationTable.Add(New AssetAllocationUnit(StrNewLab, DecHoldAC))
                GlobalValues.CurrentEntity.AssetClassCollection.UpdateAllocation(ObjAC)
            Else
                ObjAC.DefaultAssetAllocationTable.Add(New AssetAllocationUnit(StrNewLab, 0))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies PlannedPercentage, PlannedTolerance, Description and Percentage onto the stored unit
    ''' with the same Name and leaves DisplayColor unchanged. Returns False when no unit matches or
    ''' when an exception occurs.
    ''' </summary>
    Public Function UpdateUnit(ByVal Unit As AssetAllocationUnit) As Boolean
        Try
            For Each Item As AssetAllocationUnit In hshTable.Values
                If Item.Name.Equals(Unit.Name) Then
                    Item.PlannedPercentage = Unit.PlannedPercentage
                    Item.PlannedTolerance = Unit.PlannedTolerance
                    Item.Description = Unit.Description
                    Item.Percentage = Unit.Percentage
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sorts a new list with AssetAllocationComparer, so the table itself is not reordered. The
    ''' list holds the same unit objects as the table.
    ''' </summary>
    Public Function SortedList() As ArrayList
        Dim Arr As New ArrayList(hshTable.Values)
        Arr.Sort(New AssetAllocationComparer)
        Return Arr
    End Function
    Public Sub Remove(ByVal StrKey As String)
        hshTable.Remove(StrKey)
        Dim strTest As String = ""
        For Each StrItem As String In hshTable.Keys
            strTest = strTest & vbCrLf & StrItem
        Next
    End Sub
    ''' <summary>
    ''' Tests the key, not the units' Name property.
    ''' </summary>
    Public Function Contains(ByVal StrKey As String) As Boolean
        Contains = hshTable.ContainsKey(StrKey)
    End Function
End Class
