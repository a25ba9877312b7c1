''' <summary>
''' Lets the user maintain the current entity's list of asset allocation unit names, with one
''' AssetAllocationLine row per unit stacked in pnlUnits. Loading builds the rows from the entity's
''' sorted table and records a control-state snapshot in strFormState. Removing a row is checked
''' against assets, asset classes and entity targets, and is applied to those tables at once.
''' Renames and new rows reach the entity only on Save and Exit, which validates the names first,
''' then updates the tables, saves the entity and closes the form. Exit just closes the form.
''' </summary>
Public Class FrmAssetAllocationList

    'Used to track changes
    Private strFormState As String

#Region "Form Level Events"

    ''' <summary>
    ''' Sets the help topic before building the rows, so the help binding is already in place when
    ''' the rows are added.
    ''' </summary>
    Private Sub FrmAssetAllocationList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set the help file
        Utilities.CascadeHelp(Me, "AssetAllocationCategories.htm")

        'Load the list
        LoadUnits()

    End Sub

#End Region

    ''' <summary>
    ''' Clears and rebuilds every row from the entity table's sorted order. Each row remembers its
    ''' original name so that a later save can tell renames from new entries.
    ''' </summary>
    Private Sub LoadUnits()
        pnlUnits.Controls.Clear()

        Dim intY As Integer = 0

        For Each pAssetAllocation As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.SortedList()

            Dim newline As New AssetAllocationLine
            newline.OriginalAllocationUnitName = pAssetAllocation.Name
            ' Rows sit at x 24 and are spaced 24 pixels apart, so the third unit lands at y 48.
            newline.Location = New Point(24, intY)
            AddHandler newline.lnkRemove.LinkClicked, AddressOf Me.RemoveClicked
            AddHandler newline.txtAllocationUnitName.Leave, AddressOf TextLeft
            pnlUnits.Controls.Add(newline)
            intY = intY + 24
        Next

        'For tracking changes made to controls
        strFormState = Utilities.ControlState(Me)

    End Sub


    ''' <summary>
    ''' A blank OriginalAllocationUnitName marks this row as new, so StartUpdating will add it
    ''' rather than rename it.
    ''' </summary>
    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click

        Dim newline As New AssetAllocationLine
        newline.OriginalAllocationUnitName = ""
        ' Placement uses the row count. With three packed rows the new row goes at y 72, and this
        ' stays in step only because AdjustDisplay repacks the rows after any removal.
        newline.Location = New Point(24, pnlUnits.Controls.Count * 24)
        AddHandler newline.lnkRemove.LinkClicked, AddressOf Me.RemoveClicked
        pnlUnits.Controls.Add(newline)

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Stops at the first problem it finds and shows one message. Names are compared trimmed and
    ''' upper-cased, so "Bonds " and "bonds" count as duplicates.
    ''' </summary>
    Private Function ValidateInformation() As Boolean
        Dim strNameList As New ArrayList

        'Check for blank or duplicate names
        For Each newline As AssetAllocationLine In pnlUnits.Controls
            If newline.txtAllocationUnitName.Text.Trim.Length = 0 Then
                MessageBox.Show("There are one or more Asset Allocation Units with a no name entered." & vbNewLine & vbNewLine & _
                "Please enter a name for each Asset Allocation Unit.", "Blank Name(s).", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf strNameList.Contains(newline.txtAllocationUnitName.Text.Trim.ToUpper) = True Then
                MessageBox.Show("One or more Asset Allocation Units have been given the same name." & vbNewLine & vbNewLine & _
                "Each Asset Allocation Unit must have a unique name.", "Duplicate Name.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Else
                strNameList.Add(newline.txtAllocationUnitName.Text.Trim.ToUpper)

            End If
        Next


        Return True


    End Function

    ''' <summary>
    ''' Rows with an original name are passed to UpdateLabel as old name to new trimmed name. Rows
    ''' without one are added to the entity table and also seeded into every asset's and asset
    ''' class's table, keyed by the trimmed name, with 0 as the constructor's second argument.
    ''' </summary>
    Private Sub StartUpdating()

        For Each newline As AssetAllocationLine In pnlUnits.Controls

            If newline.OriginalAllocationUnitName.Trim.Length <> 0 Then
                'Update existing asset allocation
                GlobalValues.CurrentEntity.AssetAllocationTable.UpdateLabel(newline.OriginalAllocationUnitName, newline.txtAllocationUnitName.Text.Trim)

            Else
                'Add asset allocation to entity
                GlobalValues.CurrentEntity.AssetAllocationTable.Add(New AssetAllocationUnit(newline.txtAllocationUnitName.Text.Trim, 0))

                'Add asset allocation to all assets
                For Each pAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

                    ' Keys that already exist are skipped, so an asset that already holds that
                    ' name keeps its existing entry.
                    If pAsset.AssetAllocationTable.FullTable.ContainsKey(newline.txtAllocationUnitName.Text.Trim) = False Then
                        pAsset.AssetAllocationTable.FullTable.Add(newline.txtAllocationUnitName.Text.Trim, New AssetAllocationUnit(newline.txtAllocationUnitName.Text.Trim, 0))
                    End If

                Next

                'Add asset allocation to all assetclasses
                For Each pAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items

                    If pAssetClass.DefaultAssetAllocationTable.FullTable.ContainsKey(newline.txtAllocationUnitName.Text.Trim) = False Then
                        pAssetClass.DefaultAssetAllocationTable.FullTable.Add(newline.txtAllocationUnitName.Text.Trim, New AssetAllocationUnit(newline.txtAllocationUnitName.Text.Trim, 0))
                    End If

                Next

            End If

        Next

        'For tracking changes made to controls
        strFormState = Utilities.ControlState(Me)

    End Sub

    ''' <summary>
    ''' Validation is not done here. The caller must run ValidateInformation first, because
    ''' StartUpdating writes names as given.
    ''' </summary>
    Private Sub SaveChanges()
        StartUpdating()

    End Sub

    ''' <summary>
    ''' Nothing is written or saved unless every name is non-blank and unique. When validation
    ''' fails, the form stays open for correction.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndExit.Click
        If ValidateInformation() = True Then
            SaveChanges()
            Call Controller.SaveCurrentEntity(False)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The cast expects the link's Tag to hold the AssetAllocationLine that owns it. Lookups use
    ''' the row's original name, so a row added in this session looks up an empty key.
    ''' </summary>
    Private Sub RemoveClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim l As System.Windows.Forms.LinkLabel
        l = CType(sender, System.Windows.Forms.LinkLabel)

        Dim DeletionLine As AssetAllocationLine = CType(l.Tag, AssetAllocationLine)
        Dim DeletionAllocationName As String = DeletionLine.OriginalAllocationUnitName

        'Check all assets for this entity to make sure this allocation was not set to a percentage
        For Each pAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If pAsset.AssetAllocationTable.FullTable.ContainsKey(DeletionAllocationName) = True Then
                Dim pAllocation As Decimal = CType(pAsset.AssetAllocationTable.FullTable.Item(DeletionAllocationName), AssetAllocationUnit).Percentage
                If pAllocation <> 0 Then
                    MessageBox.Show(pAsset.ToString & " has " & pAllocation & "% of it assingned to this asset allocation unit." & vbNewLine & vbNewLine & _
                    "Allocation categories that are in use cannot be deleted.", "Could not delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        Next

        'Check all assetclasses for this entity to make sure this allocation was not set to a percentage
        For Each pAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If pAssetClass.DefaultAssetAllocationTable.FullTable.ContainsKey(DeletionLine.OriginalAllocationUnitName) = True Then
                Dim pAllocation As Decimal = CType(pAssetClass.DefaultAssetAllocationTable.FullTable.Item(DeletionLine.OriginalAllocationUnitName), AssetAllocationUnit).Percentage
                If pAllocation <> 0 Then
                    MessageBox.Show(pAssetClass.ToString & " has " & pAllocation & "% of it assingned to this asset class allocation unit." & vbNewLine & vbNewLine & _
                    "Allocation categories that are in use cannot be deleted.", "Could not delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        Next

        'Check all entity targets to make sure this allocation is not used as a target
        For Each pAllocationUnit As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Values
            If pAllocationUnit.Name.Equals(DeletionAllocationName) = True AndAlso (pAllocationUnit.PlannedPercentage <> 0 OrElse pAllocationUnit.PlannedTolerance <> 0) Then
                MessageBox.Show(DeletionAllocationName & " is used in the asset allocation targets for this entity and cannot be deleted.", "Could not delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next


        ' After confirmation, removal is applied straight to the in-memory entity, assets and
        ' asset classes rather than waiting for Save and Exit. Only a row with an original name is
        ' removed from the entity table.
        If MessageBox.Show("Are you sure you want to permanently remove " & DeletionAllocationName.Trim & "?", "Remove?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If DeletionLine.OriginalAllocationUnitName.Trim.Length > 0 Then
                GlobalValues.CurrentEntity.AssetAllocationTable.Remove(DeletionLine.OriginalAllocationUnitName)
            End If

            'Remove from default asset allocation for all assetclasses
            For Each pAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                If pAssetClass.DefaultAssetAllocationTable.FullTable.ContainsKey(DeletionLine.OriginalAllocationUnitName) = True Then
                    pAssetClass.DefaultAssetAllocationTable.FullTable.Remove(DeletionLine.OriginalAllocationUnitName)
                End If
            Next

            'Remove from asset allocation for all assets
            For Each pAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                If pAsset.AssetAllocationTable.FullTable.ContainsKey(DeletionLine.OriginalAllocationUnitName) = True Then
                    pAsset.AssetAllocationTable.FullTable.Remove(DeletionLine.OriginalAllocationUnitName)
                End If
            Next

            ' The row is taken out of the panel before the repack, so the remaining rows close the
            ' gap.
            pnlUnits.Controls.Remove(DeletionLine)
            AdjustDisplay()

        End If

    End Sub

    Private Sub TextLeft(ByVal sender As Object, ByVal e As EventArgs)



    End Sub

    ''' <summary>
    ''' Renumbers the rows top to bottom in panel order, 24 pixels apart. intY starts at 0 by
    ''' default, so the first row sits at y 0.
    ''' </summary>
    Private Sub AdjustDisplay()

        Dim intY As Integer

        For Each newline As AssetAllocationLine In pnlUnits.Controls
            newline.Location = New Point(24, intY * 24)
            intY = intY + 1
        Next
    End Sub
End Class
