' Lets the user record a bonus-units event for one asset code in a financial asset class, and
' later view, save or remove such records. The received units are spread across every holding of
' that code in proportion to the units each holds on the event date. Each holding's cost base per
' unit is diluted so that its total cost is unchanged. The tree, built from the current entity's
' classes, blocks and stored records, drives viewing: selecting a record node loads it into the
' header controls and the line panel. Adding writes the after-values to the assets and stores the
' record, while removing restores the before-values kept in the record's inner lines. Both end by
' saving the entity and redrawing the tree.
Option Strict On

Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Text

Public Class FrmBonusUnits
#Region "Attributes"
    ''' <summary>
    ''' Backing field for Mode; only the Mode setter writes it.
    ''' </summary>
    Private enuMode As FormMode
#End Region

#Region "Windows Form Code"

#Region "Form Load"

    Private Sub FrmBonusUnits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "BonusUnits.htm")

        DrawTree()
        ' View mode keeps the header group enabled but locks the bottom group, details panel and
        ' attachments until a record is selected or Add New is clicked.
        Mode = FormMode.View

        cboAssetClass.Items.Clear()
        ' Index 0 is the placeholder; ValidateInformation, FillLines and the class-change handler
        ' all read index 0 as "nothing chosen", so it must stay first.
        cboAssetClass.Items.Add("-- Select --")

        For Each AssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            ' Uses the same filter as DrawTree, and every item added after the placeholder is an
            ' AssetClass, so later code can DirectCast SelectedItem whenever the index is not 0.
            If AssetClass.IsFinancial AndAlso (Not AssetClass.Undefined) Then
                cboAssetClass.Items.Add(AssetClass)
            End If
        Next

        cboAssetCode.Items.Clear()
        cboAssetCode.Items.Add("--Select--")

        ' Selecting the placeholder fires the class-change handler, which rebuilds the code list
        ' with only its placeholder.
        cboAssetClass.SelectedIndex = 0
    End Sub

#End Region

#Region "FormMode Changes"

    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            ' Only Add and View are handled; any other value is stored without touching the
            ' controls.
            Select Case Value
                Case FormMode.Add
                    ' In Add mode only Add and Cancel are shown and the tree is disabled, so the
                    ' tree selection cannot change while a new record is being entered.
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    trvItems.Enabled = False

                    Utilities.ClearControls(grpMain)
                    grpMain.Enabled = True
                    grpBottom.Enabled = True
                    PnlDetails.Enabled = True
                    atcAttachments.Enabled = True
                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    trvItems.Enabled = True

                    ' The header group is enabled in both modes; only the bottom group, details
                    ' panel and attachments differ.
                    grpMain.Enabled = True

                    grpBottom.Enabled = False
                    PnlDetails.Enabled = False
                    atcAttachments.Enabled = False
            End Select
            enuMode = Value
        End Set
    End Property

#End Region

#Region "Drawing TreeView"

    ''' <summary>
    ''' Rebuilds the whole tree as root, then asset class, then asset code block, then bonus record.
    ''' Only record nodes get a Tag, holding their BonusUnitsRecord, which is how the select, save
    ''' and remove handlers tell them apart from the grouping nodes.
    ''' </summary>
    Private Sub DrawTree()
        trvItems.Nodes.Clear()

        Dim treAll As New TreeNode("All Financial Assets")

        For Each assetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If (Not assetClass.Undefined) AndAlso assetClass.IsFinancial Then
                Dim treAssetClass As New TreeNode(assetClass.Name)

                ' Blocks are taken as of today, so records are listed only under codes that have a
                ' block today.
                For Each block As FinancialBlock In assetClass.FinancialBlocks(Today)
                    Dim treAssetCode As New TreeNode(block.Code)

                    For Each bonus As BonusUnitsRecord In GlobalValues.CurrentEntity.BonusUnitsCollection.Items
                        ' Both the class number and the code must match, so the same code under
                        ' two classes keeps separate record lists.
                        If bonus.AssetClassNumber.Equals(block.ClassNumber) AndAlso bonus.AssetCode.Equals(block.Code) Then
                            Dim treBonus As New TreeNode(bonus.ToString)
                            treBonus.Tag = bonus

                            treAssetCode.Nodes.Add(treBonus)
                        End If
                    Next

                    ' Code nodes are added even when they have no records, so every block of the
                    ' class appears.
                    treAssetClass.Nodes.Add(treAssetCode)
                Next

                treAll.Nodes.Add(treAssetClass)
            End If
        Next

        trvItems.Nodes.Add(treAll)
        treAll.Expand()
    End Sub

#End Region

#Region "cboAssetClass.SelectedIndexChanged"

    ''' <summary>
    ''' Refills the code list with the codes of assets in the chosen class that hold units today;
    ''' the placeholder alone remains when index 0 is chosen.
    ''' </summary>
    Private Sub cboAssetClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssetClass.SelectedIndexChanged
        cboAssetCode.Items.Clear()
        cboAssetCode.Items.Add("--Select--")

        If cboAssetClass.SelectedIndex <> 0 Then
            For Each asset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' Only index 0 holds a string, so past the check the selected item is an
                ' AssetClass.
                If asset.AssetClassNumber.Equals(DirectCast(cboAssetClass.SelectedItem, AssetClass).Number) Then
                    ' Assumes every asset in the chosen class is a FinancialStandard; any other
                    ' type would throw InvalidCastException here.
                    Dim finAsset As FinancialStandard = DirectCast(asset, FinancialStandard)

                    ' Item(date) is the holding's unit count, the same value FillLines uses as the
                    ' units before the bonus. Codes with no units today are left out, and Contains
                    ' keeps a code held by several assets from being listed twice.
                    If (finAsset.Item(Today) > 0) AndAlso Not (cboAssetCode.Items.Contains(finAsset.Code)) Then
                        cboAssetCode.Items.Add(finAsset.Code)
                    End If
                End If
            Next
        End If
        ' Selecting the placeholder raises the code combo's change event, and FillLines returns
        ' without rebuilding while index 0 is selected.
        cboAssetCode.SelectedIndex = 0
    End Sub

#End Region

#Region "Exit"

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Add New"

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Mode = FormMode.Add
        Utilities.ClearControls(grpMain)
    End Sub

#End Region

#Region "Cancel"

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Mode = FormMode.View
        Utilities.ClearControls(grpMain)
        ' Add mode disabled the tree without changing its selection, so the record selected before
        ' Add New is shown again.
        If (trvItems.SelectedNode IsNot Nothing) AndAlso TypeOf trvItems.SelectedNode.Tag Is BonusUnitsRecord Then
            ShowBonusRecord(DirectCast(trvItems.SelectedNode.Tag, BonusUnitsRecord))
        End If
    End Sub

#End Region

#Region "Add"

    ''' <summary>
    ''' Runs only after validation and the user's confirmation. It builds the record from the header
    ''' and the current panel lines, applies each line's after-values to its asset, and stores the
    ''' record. It then resets the form, redraws the tree and saves the entity.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateInformation() Then
            'First confirm with the user that he/she wants to add this information.
            Dim messageString As New Text.StringBuilder

            messageString.Append("Are you sure you wish to add Bonus Units with the following information?" & vbCrLf & vbCrLf)
            ' Validation has rejected both placeholders, so these ToString calls show the real
            ' code and class.
            messageString.Append(cboAssetCode.SelectedItem.ToString & " in Asset Class: " & cboAssetClass.SelectedItem.ToString & vbCrLf)
            messageString.Append("Date of Event: " & dclDateOfEvent.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbCrLf)
            messageString.Append("Number of Bonus Units Received:" & dtxNumberOfUnitsReceived.Text & vbCrLf & vbCrLf)
            messageString.Append("Proceed?")

            If MessageBox.Show(messageString.ToString, "Proceed?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            Dim bonusRecord As New BonusUnitsRecord

            ' The record is keyed on class number and code, the same pair DrawTree matches records
            ' on.
            bonusRecord.AssetClassNumber = DirectCast(cboAssetClass.SelectedItem, AssetClass).Number
            bonusRecord.AssetCode = CStr(cboAssetCode.SelectedItem)

            bonusRecord.Date = dclDateOfEvent.DateValue
            bonusRecord.NumberOfBonusUnitsReceived = CDec(dtxNumberOfUnitsReceived.Text)

            ' Every panel control is taken as a BonusUnitLine. Each inner line keeps the before
            ' and after units and cost bases, so removal can later restore the before-values.
            For Each line As BonusUnitLine In pnlLines.Controls
                Dim innerLine As New BonusUnitsRecordInnerLine(line.Asset.ID, line.NumberOfUnitsBefore, line.CostBasePerUnitBefore, line.NumberOfBonusUnitsOnLine, line.NumberOfUnitsAfter, line.CostBasePerUnitAfter)
                bonusRecord.InnerLines.Add(innerLine)
            Next

            atcAttachments.AttachItems(bonusRecord)

            For Each bonusLine As BonusUnitLine In pnlLines.Controls
                Dim asset As FinancialBase = bonusLine.Asset

                ' Sets the asset's unit count at the event date to the after-count; for example,
                ' 100 units before plus 10 bonus units gives 110.
                asset(dclDateOfEvent.DateValue) = bonusLine.NumberOfUnitsAfter
                ' The cost base per unit is not set by date; it is overwritten with the diluted
                ' value computed for the line.
                asset.CostBasePerUnit = bonusLine.CostBasePerUnitAfter
                GlobalValues.CurrentEntity.AssetCollection.Update(asset)
            Next

            ' The record is stored only after all assets have been updated.
            GlobalValues.CurrentEntity.BonusUnitsCollection.Add(bonusRecord)

            Utilities.ClearControls(grpMain)
            Mode = FormMode.View
            ' Redrawing lists the new record under its class and code, provided that code has a
            ' block today.
            DrawTree()

            Controller.SaveCurrentEntity(False)
        End If
    End Sub

#End Region

#Region "View a Selected Item"

    ''' <summary>
    ''' A record node loads into the form. Any other node (root, class or code) clears the header,
    ''' the details and the lines.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        If (trvItems.SelectedNode.Tag IsNot Nothing) AndAlso TypeOf trvItems.SelectedNode.Tag Is BonusUnitsRecord Then
            Mode = FormMode.View
            ' Mode = View has just disabled the attachments, so they are re-enabled for the
            ' selected record.
            atcAttachments.Enabled = True

            'show the record.
            ShowBonusRecord(DirectCast(trvItems.SelectedNode.Tag, BonusUnitsRecord))
        Else
            'clear the controls.
            Utilities.ClearControls(grpMain)
            Utilities.ClearControls(PnlDetails)
            ' The lines are dropped so that Remove and Save have nothing left over from a
            ' previously shown record.
            pnlLines.Controls.Clear()
            Mode = FormMode.View
        End If
    End Sub

    ''' <summary>
    ''' Shows a stored record as it was recorded. The class must be selected before the code search,
    ''' because choosing the class refills the code list that the second loop searches. Each rebuilt
    ''' line is tagged with its inner line, which btnRemove_Click reads to restore before-values.
    ''' </summary>
    Private Sub ShowBonusRecord(ByVal argRecord As BonusUnitsRecord)
        'Remove the following events, so they don't fire when they shouldn't.
        RemoveHandler dtxNumberOfUnitsReceived.TextChanged, AddressOf dtxNumberOfUnitsReceived_TextChanged
        RemoveHandler dtxNumberOfUnitsReceived.Leave, AddressOf dtxNumberOfUnitsReceived_Leave

        'select the appropriate asset class
        'select the appropriate asset code
        For Each item As Object In cboAssetClass.Items
            ' If no class number matches, the combo keeps its previous selection.
            If TypeOf item Is AssetClass AndAlso DirectCast(item, AssetClass).Number.Equals(argRecord.AssetClassNumber) Then
                cboAssetClass.SelectedItem = item
            End If
        Next

        ' The code list holds only codes with units today, so a record whose code no longer has
        ' units today is not found and the code combo keeps its previous selection.
        For Each item As String In cboAssetCode.Items
            If item.Equals(argRecord.AssetCode) Then
                cboAssetCode.SelectedItem = item
            End If
        Next

        'top half of form.
        With argRecord
            dclDateOfEvent.DateValue = .Date
            ' The handlers are removed above, so setting these texts does not rebuild the lines.
            ' Any lines built by the combo and date changes are cleared below and replaced with the stored ones.
            dtxNumberOfUnitsReceived.Text = CStr(.NumberOfBonusUnitsReceived)
            ' The allocated box shows the stored received total directly, because
            ' AllocatedChangeHandler is not run for a shown record.
            dtxNumberOfUnitsAllocated.Text = CStr(.NumberOfBonusUnitsReceived)
        End With

        'Bottom half of form.
        pnlLines.Controls.Clear()
        ' Ensures the missing-asset warning appears once, however many lines refer to removed
        ' assets.
        Dim detectedMissingAsset As Boolean = False
        For Each innerLine As BonusUnitsRecordInnerLine In argRecord.InnerLines
            Dim BonusLine As New BonusUnitLine

            BonusLine.lblAssetID.Text = innerLine.AssetID

            ' A line whose asset is not found is left without an Asset, and AllocatedChangeHandler
            ' then skips it when recomputing cost bases.
            Dim asset As Asset = DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(innerLine.AssetID), Asset)

            BonusLine.lblAssetID.Text = innerLine.AssetID
            If asset IsNot Nothing Then
                BonusLine.lblAssetDesc.Text = asset.ToString
                BonusLine.Asset = DirectCast(asset, FinancialStandard)
            Else
                If detectedMissingAsset = False Then
                    MessageBox.Show("One or more of the Assets affected by this bonus units record have since been removed." & vbCrLf & vbCrLf & _
                                    "The lines relating to those Assets are shown with a red background.", _
                                    "Missing Asset", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    detectedMissingAsset = True
                End If
                ' Red lines still show the saved numbers from the inner line.
                BonusLine.BackColor = Color.Red
            End If

            ' CostBasePerUnitBefore is not set on the line; removal reads the before cost base
            ' from the inner line in the Tag instead.
            BonusLine.NumberOfUnitsBefore = innerLine.NumberOfUnitsBeforeBonus
            BonusLine.NumberOfUnitsAfter = innerLine.NumberOfUnitsAfterBonus
            BonusLine.CostBasePerUnitAfter = innerLine.CostBaseAfterBonus
            BonusLine.NumberOfBonusUnitsOnLine = innerLine.NumberOfBonusUnitsAdded

            BonusLine.dtxBonusUnitsAllocatedOnLine.Text = CStr(innerLine.NumberOfBonusUnitsAdded)
            BonusLine.lblCostBasePerUnitAfter.Text = Utilities.FormatAsLocalCurrency(innerLine.CostBaseAfterBonus, 6)

            ' Lines are stacked 24 pixels apart by their position in the panel; for example, the
            ' third line sits at y = 48.
            BonusLine.Location = New Point(0, pnlLines.Controls.Count * 24)
            ' Unlike FillLines, which tags each line with its asset, these lines carry the inner
            ' line, and btnRemove_Click casts the Tag to BonusUnitsRecordInnerLine.
            BonusLine.Tag = innerLine
            pnlLines.Controls.Add(BonusLine)
        Next

        atcAttachments.Enabled = True
        atcAttachments.SetLinkedObject(DirectCast(argRecord, ManageInvestObjectBase))

        'Add the handlers back.
        AddHandler dtxNumberOfUnitsReceived.TextChanged, AddressOf dtxNumberOfUnitsReceived_TextChanged
        AddHandler dtxNumberOfUnitsReceived.Leave, AddressOf dtxNumberOfUnitsReceived_Leave
    End Sub

#End Region

#Region "Save"

    ''' <summary>
    ''' With a record selected, only its attachments are re-attached before the record is updated
    ''' and the entity saved quietly; the record's own fields are not rewritten from the form.
    ''' Without a record, the entity is saved and a confirmation is shown.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If (trvItems.SelectedNode IsNot Nothing) AndAlso (Not trvItems.SelectedNode.Tag Is Nothing) AndAlso TypeOf trvItems.SelectedNode.Tag Is BonusUnitsRecord Then
            Dim item As BonusUnitsRecord = DirectCast(trvItems.SelectedNode.Tag, BonusUnitsRecord)

            atcAttachments.AttachItems(item)
            GlobalValues.CurrentEntity.BonusUnitsCollection.Update(item)
            Controller.SaveCurrentEntity(False)
        Else

            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Mode = FormMode.View
    End Sub

#End Region

#Region "Validate Information"

    Private Function ValidateInformation() As Boolean
        If cboAssetClass.SelectedIndex = 0 Then
            MessageBox.Show("Please select an Asset Class.", "No Asset Class Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Opens the list to point the user at the missing choice.
            cboAssetClass.DroppedDown = True
            Return False
        End If

        If cboAssetCode.SelectedIndex = 0 Then
            MessageBox.Show("Please select an Asset Code.", "No Asset Code Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboAssetCode.DroppedDown = True
            Return False
        End If

        ' Comparing with Nothing tests for the default (unset) date. Both bounds are inclusive, so
        ' dates equal to StartOfPeriod or EndOfPeriod pass.
        If (dclDateOfEvent.DateValue = Nothing) OrElse (dclDateOfEvent.DateValue < GlobalValues.CurrentEntity.StartOfPeriod) OrElse (dclDateOfEvent.DateValue > GlobalValues.CurrentEntity.EndOfPeriod) Then
            MessageBox.Show("Please enter a valid date, that is between the Start Date (" & GlobalValues.CurrentEntity.StartOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") and End date (" & GlobalValues.CurrentEntity.EndOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") for this Entity.", "Date Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        For Each line As BonusUnitLine In pnlLines.Controls
            ' An empty or whitespace message means the line's asset passes the chronology check;
            ' with no lines in the panel, no line is checked at all.
            Dim failureMessage As String = FinancialAssetActivity.ValidationString(line.Asset.ID, line.Asset.ToString(), DirectCast(cboAssetClass.SelectedItem, AssetClass).Number, dclDateOfEvent.DateValue, "Bonus units")
            If failureMessage.Trim.Length > 0 Then
                MessageBox.Show(failureMessage, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next

        'Passed all checks.
        Return True
    End Function

#End Region

#Region "Combo box changes, date changes, fill the lines."

    ''' <summary>
    ''' The code change and the date change both rebuild the lines, including when ShowBonusRecord
    ''' sets them.
    ''' </summary>
    Private Sub cboAssetCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssetCode.SelectedIndexChanged
        FillLines()
    End Sub

    Private Sub dclDateOfEvent_DateChanged(ByVal dteDateValue As Date) Handles dclDateOfEvent.DateChanged
        FillLines()
    End Sub

    Private Sub dtxNumberOfUnitsReceived_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxNumberOfUnitsReceived.TextChanged
        'Set the decimal places on these textboxes according to the actual number of decimal places contained in the text.
        dtxNumberOfUnitsAllocated.DecimalPlaces = dtxNumberOfUnitsReceived.ActualDecimalPlaces
        dtxNumberOfUnitsUnallocated.DecimalPlaces = dtxNumberOfUnitsReceived.ActualDecimalPlaces
        FillLines()
    End Sub

    ''' <summary>
    ''' Leaving the box rebuilds the lines, so any manual per-line edits are replaced by the
    ''' proportional split.
    ''' </summary>
    Private Sub dtxNumberOfUnitsReceived_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxNumberOfUnitsReceived.Leave
        FillLines()
    End Sub

    ''' <summary>
    ''' Rebuilds the panel for the chosen class and code. It sums the units each matching asset
    ''' holds on the event date, then gives each asset a share of the received units in proportion
    ''' to its holding. It dilutes each asset's cost base per unit by the before/after ratio and
    ''' moves any remainder onto the largest line. Finally it refreshes the header totals.
    ''' </summary>
    Private Sub FillLines()
        'firstly check that both the asset class combobox and the asset code combobox have been set.  
        'If both have then proceed.  Else, do nothing.
        If cboAssetClass.SelectedIndex = 0 OrElse cboAssetCode.SelectedIndex = 0 Then
        Else
            ' Starts at zero.
            Dim totalInUnits As Decimal

            ' The panel is cleared even when the building block below is skipped, so an unset date
            ' or a zero received count leaves it empty.
            pnlLines.Controls.Clear()

            For Each asset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' Only holdings with positive units count, the same filter the building loop uses,
                ' so totalInUnits is above zero whenever a line is built.
                If asset.AssetClassNumber.Equals(DirectCast(cboAssetClass.SelectedItem, AssetClass).Number) AndAlso DirectCast(asset, FinancialStandard).Code.Equals(cboAssetCode.SelectedItem) AndAlso (DirectCast(asset, FinancialStandard).Item(dclDateOfEvent.DateValue) > 0) Then
                    totalInUnits += DirectCast(asset, FinancialStandard).Item(dclDateOfEvent.DateValue)
                End If
            Next

            If dclDateOfEvent.DateValue <> Nothing AndAlso CDec(dtxNumberOfUnitsReceived.Text) <> 0 AndAlso cboAssetCode.SelectedIndex <> 0 Then
                For Each asset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                    If asset.AssetClassNumber.Equals(DirectCast(cboAssetClass.SelectedItem, AssetClass).Number) AndAlso DirectCast(asset, FinancialStandard).Code.Equals(cboAssetCode.SelectedItem) AndAlso (DirectCast(asset, FinancialStandard).Item(dclDateOfEvent.DateValue) > 0) Then
                        Dim newBonusRecord As New BonusUnitLine

                        newBonusRecord.Asset = DirectCast(asset, FinancialStandard)

                        ' For example, holdings of 300 and 100 give a total of 400 and shares of
                        ' 0.75 and 0.25; with 40 units received, the lines get 30 and 10.
                        Dim percentage As Decimal = newBonusRecord.Asset.Item(dclDateOfEvent.DateValue) / totalInUnits
                        newBonusRecord.dtxBonusUnitsAllocatedOnLine.DecimalPlaces = dtxNumberOfUnitsReceived.ActualDecimalPlaces
                        newBonusRecord.lblAssetID.Text = DirectCast(asset, FinancialStandard).ID
                        newBonusRecord.lblAssetDesc.Text = DirectCast(asset, FinancialStandard).ToString
                        newBonusRecord.NumberOfUnitsBefore = DirectCast(asset, FinancialStandard).Item(dclDateOfEvent.DateValue)
                        newBonusRecord.NumberOfBonusUnitsOnLine = percentage * CDec(dtxNumberOfUnitsReceived.Text)
                        newBonusRecord.dtxBonusUnitsAllocatedOnLine.Text = CStr(newBonusRecord.NumberOfBonusUnitsOnLine)
                        newBonusRecord.NumberOfUnitsAfter = newBonusRecord.NumberOfUnitsBefore + newBonusRecord.NumberOfBonusUnitsOnLine
                        newBonusRecord.CostBasePerUnitBefore = DirectCast(asset, FinancialBase).CostBasePerUnit
                        ' Editing a line's allocation then refreshes the header totals and every
                        ' line's cost base.
                        AddHandler newBonusRecord.dtxBonusUnitsAllocatedOnLine.TextChanged, AddressOf AllocatedChangeHandler

                        ' For example, 100 units before and 25 bonus units give 125 after and a
                        ' ratio of 0.8. A cost base of 2.00 per unit becomes 1.60, and the total
                        ' cost of 200 is unchanged.
                        Dim unitsBeforeToAfterRatio As Decimal = newBonusRecord.NumberOfUnitsBefore / newBonusRecord.NumberOfUnitsAfter

                        newBonusRecord.CostBasePerUnitAfter = DirectCast(asset, FinancialStandard).CostBasePerUnit * unitsBeforeToAfterRatio

                        newBonusRecord.Location = New Point(0, pnlLines.Controls.Count * 24)
                        ' Here the Tag holds the asset, not an inner line.
                        newBonusRecord.Tag = DirectCast(asset, FinancialStandard)
                        newBonusRecord.UpdateLine()

                        ' The count is read before the line is added, so the first, third and
                        ' later odd-numbered lines are shaded.
                        If pnlLines.Controls.Count Mod 2 = 0 Then
                            newBonusRecord.BackColor = SystemColors.ControlLight
                        End If
                        pnlLines.Controls.Add(newBonusRecord)
                    End If
                Next

                'Do a final check, to see if the lines add up to the total in the header.
                Dim totalAllocated As New Decimal
                ' Despite its name, this ends up as the line with the largest allocation; on a tie
                ' the earlier line is kept.
                Dim firstLineWithUnitsAllocated As BonusUnitLine = Nothing

                For Each line As BonusUnitLine In pnlLines.Controls
                    If firstLineWithUnitsAllocated Is Nothing Then
                        firstLineWithUnitsAllocated = line
                    Else
                        If CDec(firstLineWithUnitsAllocated.dtxBonusUnitsAllocatedOnLine.Text) < CDec(line.dtxBonusUnitsAllocatedOnLine.Text) Then
                            firstLineWithUnitsAllocated = line
                        End If
                    End If

                    totalAllocated += CDec(line.dtxBonusUnitsAllocatedOnLine.Text)
                Next

                ' Proportional shares can miss the total in the last decimal digit. For example,
                ' 10 units over three equal holdings give three thirds that sum to slightly under
                ' 10, and the difference is added to the largest line.
                If totalAllocated <> CDec(dtxNumberOfUnitsReceived.Text) Then
                    'subtract the total allocated from the dtxNumberofunits received
                    Dim difference As Decimal = CDec(dtxNumberOfUnitsReceived.Text) - totalAllocated
                    'The line for the largest allocation absorbs the difference
                    If firstLineWithUnitsAllocated IsNot Nothing Then
                        firstLineWithUnitsAllocated.dtxBonusUnitsAllocatedOnLine.Text = CStr(CDec(firstLineWithUnitsAllocated.dtxBonusUnitsAllocatedOnLine.Text) + difference)
                    End If
                End If
            End If
            ' Runs even when no lines were built, so the header shows 0 allocated and the whole
            ' received count as unallocated.
            AllocatedChangeHandler(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "Allocation Change Handler"

    ''' <summary>
    ''' Runs as each line's TextChanged handler and directly from FillLines. Each line's before and
    ''' after counts are read from its labels, and lines without an Asset keep their existing cost
    ''' base.
    ''' </summary>
    Private Sub AllocatedChangeHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        'Synchronise the number of Units field on the top of the form to what is allocated, but has not yet been allocated.
        Dim totalAllocated As New Decimal

        For Each line As BonusUnitLine In pnlLines.Controls
            totalAllocated += CDec(line.dtxBonusUnitsAllocatedOnLine.Text)
            If line.Asset IsNot Nothing Then
                Dim unitsBeforeToAfterRatio As Decimal = CDec(line.lblNumberOfUnitsBefore.Text) / CDec(line.lblNUmberOfUnitsAfter.Text)
                line.CostBasePerUnitAfter = line.Asset.CostBasePerUnit * unitsBeforeToAfterRatio
                line.UpdateLine()
            End If
        Next

        dtxNumberOfUnitsAllocated.Text = CStr(totalAllocated)
        ' For example, 40 units received with lines of 30 and 8 gives 38 allocated and 2
        ' unallocated.
        dtxNumberOfUnitsUnallocated.Text = CStr(CDec(dtxNumberOfUnitsReceived.Text) - totalAllocated)
    End Sub

#End Region

#Region "Remove Record and Reverse"

    ''' <summary>
    ''' Reverses the selected record. It first checks chronology for each inner line's asset, asking
    ''' whether to go on when an asset is missing, and then asks for confirmation. Each panel line's
    ''' asset is restored to its before-count and before cost base at the record date. The record is
    ''' then removed, the entity saved and the tree redrawn.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim noSelection As Boolean
        ' Only a node tagged with a BonusUnitsRecord counts as a selection.
        If trvItems.SelectedNode Is Nothing OrElse trvItems.SelectedNode.Tag Is Nothing Then
            noSelection = True
        ElseIf TypeOf trvItems.SelectedNode.Tag Is BonusUnitsRecord Then
            noSelection = False
        Else
            noSelection = True
        End If

        If noSelection Then
            MessageBox.Show("Please select a Bonus Units record to Remove.", "None Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'Firstly check for the chronological order problem.
            For Each innerLine As BonusUnitsRecordInnerLine In DirectCast(trvItems.SelectedNode.Tag, BonusUnitsRecord).InnerLines
                Dim asset As FinancialBase = DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(innerLine.AssetID), FinancialBase)

                If (asset IsNot Nothing) Then
                    'make sure that they cannot reverse an event that would put the asset prior to the Date of Acquisition.
                    Dim failureMessage As String = FinancialAssetActivity.ValidationString(asset.ID, asset.ToString, asset.AssetClassNumber, dclDateOfEvent.DateValue, "Bonus units")

                    If failureMessage.Trim.Length > 0 Then
                        MessageBox.Show(failureMessage, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                Else
                    ' Answering Yes moves on to the next inner line; a missing asset is also
                    ' skipped during the reversal below.
                    If MessageBox.Show(innerLine.AssetID & " could not be found and may have been deleted." & vbCrLf & vbCrLf & "Continue with reversal?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Next

            'they want to undo this process.  Warn them with a popup that confirms this decision.
            Dim Record As BonusUnitsRecord = DirectCast(trvItems.SelectedNode.Tag, BonusUnitsRecord)

            ' With As New, each of the two names gets its own new StringBuilder.
            Dim Warning, Results As New Text.StringBuilder

            Warning.Append("Removal of a Bonus Units record will affect all of the Assets which were subject to this event." & vbCrLf & vbCrLf)
            Warning.Append("The removal will reverse the effects of the original event.  Removal is permanent." & vbCrLf & vbCrLf)
            Warning.Append("Are you sure you would like to permanently Remove the Bonus Units record added for " & Record.AssetCode & " on the " & Record.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " and reverse its effects?" & vbCrLf & vbCrLf)

            Results.Append("Results of removal:" & vbCrLf & vbCrLf)

            If MessageBox.Show(Warning.ToString, "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                'he wants to continue.  Go ahead!
                For Each line As BonusUnitLine In pnlLines.Controls
                    ' The label holds the asset ID that ShowBonusRecord copied from the inner
                    ' line.
                    Dim asset As FinancialStandard = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(line.lblAssetID.Text), FinancialStandard)
                    ' Only lines built by ShowBonusRecord carry an inner line in their Tag.
                    Dim innerLine As BonusUnitsRecordInnerLine = DirectCast(line.Tag, BonusUnitsRecordInnerLine)

                    If asset IsNot Nothing Then
                        ' Restores the unit count at the record's date to the value held before
                        ' the bonus.
                        asset(Record.Date) = innerLine.NumberOfUnitsBeforeBonus
                        asset.CostBasePerUnit = innerLine.CostBaseBeforeBonus

                        Results.Append("Bonus Units: " & asset.ToString & " reversed and removed successfully." & vbCrLf)
                    Else
                        'asset no longer exists.  do not reverse effects.
                        Results.Append("Bonus Units: " & line.lblAssetID.Text & " could not be reversed because the asset no longer exists. The operation has been cancelled." & vbCrLf)
                    End If
                Next

                GlobalValues.CurrentEntity.BonusUnitsCollection.Remove(DirectCast(trvItems.SelectedNode.Tag, BonusUnitsRecord))

                ' The results are shown only when shorter than 500 characters.
                If Results.ToString.Length < 500 Then
                    MessageBox.Show(Results.ToString, "Results", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                Controller.SaveCurrentEntity(False)
                DrawTree()
                ' Selecting the root fires AfterSelect, and because the root has no Tag, the form
                ' is cleared.
                trvItems.SelectedNode = trvItems.Nodes(0)
            End If
        End If
    End Sub

#End Region

#End Region

End Class
