''' <summary>
''' Records and reverses splits and consolidations of financial asset holdings for the current
''' entity. A tree shows the financial asset classes, their codes and the SplitConsolidationRecord
''' objects stored for each code, and selecting a record displays it through ShowSplitRecord. In Add
''' mode, each change to class, code, date or ratio rebuilds a preview panel of
''' SplitConsolidationLine rows through FillLines. btnAdd_Click turns those rows into a record and
''' rewrites each asset's cost base and holdings, while btnRemove_Click restores each asset's stored
''' before values. The Mode property decides which buttons and panels are usable, and adding, saving
''' and removing each end with Controller.SaveCurrentEntity.
''' </summary>
Public Class FrmSplitConsolidation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Backing store for Mode; it only changes through the Mode setter, after the controls have
    ''' been switched.
    ''' </summary>
    Private enuMode As FormMode

    ''' <summary>
    ''' Index 0 of both combo boxes is a placeholder string, and every SelectedIndex &lt;&gt; 0
    ''' check in the form relies on that.
    ''' </summary>
    Private Sub FrmSplitConsolidation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Asset As AssetClass

        Call Utilities.CascadeHelp(Me, "SplitandConsolidation.htm")
        Call DrawTree()

        Me.Mode = FormMode.View

        cboAssetClass.Items.Clear()

        cboAssetClass.Items.Add("-- Select --")

        ' Only defined financial classes are offered, the same filter DrawTree uses, so every
        ' class in the list also has a branch in the tree.
        For Each Asset In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If Asset.IsFinancial AndAlso Not (Asset.Undefined) Then cboAssetClass.Items.Add(Asset)
        Next

        cboAssetCode.Items.Clear()
        cboAssetCode.Items.Add("--Select--")
        ' Selecting the placeholder raises SelectedIndexChanged, which rebuilds the code list and
        ' selects its placeholder in turn.
        Me.cboAssetClass.SelectedIndex = 0
    End Sub

    Public Property Mode() As FormMode
        Get

            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            ' Only Add and View change the controls; any other FormMode value is stored without
            ' touching them.
            Select Case Value
                ' Add mode locks the tree and hides the navigation buttons, so the only ways out
                ' are Add (commit) and Cancel.
                Case FormMode.Add
                    Me.btnAdd.Visible = True
                    Me.btnCancel.Visible = True
                    Me.btnAddNew.Visible = False
                    Me.btnExit.Visible = False
                    Me.btnSave.Visible = False
                    Me.btnRemove.Visible = False
                    Me.trvItems.Enabled = False

                    Call Utilities.ClearControls(Me.grpMain)

                    Me.grpMain.Enabled = True
                    Me.PnlDetails.Enabled = True
                    Me.atcAttachments.Enabled = True
                Case FormMode.View
                    Me.btnAdd.Visible = False
                    Me.btnCancel.Visible = False
                    Me.btnAddNew.Visible = True
                    Me.btnSave.Visible = True
                    Me.btnExit.Visible = True
                    Me.btnRemove.Visible = True
                    Me.trvItems.Enabled = True
                    Me.grpMain.Enabled = True
                    ' In View mode the details are read-only; trvItems_AfterSelect re-enables
                    ' attachments after setting this mode, so the order of those two steps matters
                    ' there.
                    Me.PnlDetails.Enabled = False
                    Me.atcAttachments.Enabled = False
            End Select
            enuMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a tree of root, then defined financial classes, then the codes of each class's
    ''' FinancialBlocks as of today, then matching records. A record is only reachable under a code
    ''' node, so a record whose class and code have no block today gets no node. Only record nodes
    ''' carry a Tag, and this is how the select, save and remove handlers tell them apart.
    ''' </summary>
    Private Sub DrawTree()
        Dim trn, trn2, trn3 As TreeNode
        Dim fbTemp As FinancialBlock
        Dim srcTemp As SplitConsolidationRecord

        Me.trvItems.Nodes.Clear()
        trn = New TreeNode("All Financial Assets")
        For Each ac As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If Not ac.Undefined AndAlso ac.IsFinancial Then
                trn2 = New TreeNode(ac.Name)
                For Each fbTemp In ac.FinancialBlocks(Today)
                    trn3 = New TreeNode(fbTemp.Code)
                    For Each srcTemp In GlobalValues.CurrentEntity.SplitConsolidationCollection.Items
                        If srcTemp.AssetClassNumber.Equals(fbTemp.ClassNumber) AndAlso _
                            srcTemp.AssetCode.Equals(fbTemp.Code) Then
                            Dim trn4 As New TreeNode(srcTemp.ToString)
                            trn4.Tag = srcTemp
                            trn3.Nodes.Add(trn4)
                        End If
                    Next
                    trn2.Nodes.Add(trn3)
                Next
                trn.Nodes.Add(trn2)
            End If
        Next
        Me.trvItems.Nodes.Add(trn)
        ' Only the root is expanded, so the class nodes show and their codes stay collapsed.
        trn.Expand()
    End Sub

    Private Sub cboAssetClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssetClass.SelectedIndexChanged
        Dim fbTemp As FinancialStandard

        ' The code list is rebuilt from the assets of the chosen class that hold more than zero
        ' units today. Several assets can share a code, so the Contains check keeps each code
        ' once.
        cboAssetCode.Items.Clear()

        cboAssetCode.Items.Add("--Select--")
        If cboAssetClass.SelectedIndex <> 0 Then
            For Each a As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                If a.AssetClassNumber.Equals(CType(cboAssetClass.SelectedItem, AssetClass).Number) Then
                    fbTemp = CType(a, FinancialStandard)
                    If fbTemp(Today) > 0 AndAlso Not (cboAssetCode.Items.Contains(fbTemp.Code)) Then cboAssetCode.Items.Add(fbTemp.Code)
                End If
            Next
        End If
        ' Reselecting the placeholder fires cboAssetCode_SelectedIndexChanged, which empties the
        ' preview panel because no code is chosen.
        cboAssetCode.SelectedIndex = 0
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Me.Mode = FormMode.Add

        Call Utilities.ClearControls(Me.grpMain)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Mode = FormMode.View
        Call Utilities.ClearControls(Me.grpMain)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim srValue As SplitConsolidationRecord
        Dim srValueInner As SplitConsolidationRecordInnerLine
        Dim sline As SplitConsolidationLine
        Dim sbTemp As New System.Text.StringBuilder
        Dim dblRatio As Decimal
        Dim finTemp As FinancialStandard

        ' Validation requires a non-empty preview panel, so every row read below was built by
        ' FillLines and is a SplitConsolidationLine whose Tag holds its FinancialStandard.
        If ValidateInformation() Then
            sbTemp.Append("Are you sure you wish to add a Split / Consolidation with the following information?" & vbNewLine & vbNewLine)
            sbTemp.Append(Me.cboAssetCode.SelectedItem.ToString & " in Asset Class: " & Me.cboAssetClass.SelectedItem.ToString & vbNewLine)
            sbTemp.Append("Date of Event: " & Me.dclDateOfEvent.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine)
            sbTemp.Append("Ratio of Split: 1:" & Me.dtxRatio.Text & vbNewLine & vbNewLine)
            sbTemp.Append("Proceed?")

            If Windows.Forms.MessageBox.Show(sbTemp.ToString, "Proceed?", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            srValue = New SplitConsolidationRecord
            srValue.AssetClassNumber = CType(Me.cboAssetClass.SelectedItem, AssetClass).Number

            srValue.AssetCode = CStr(Me.cboAssetCode.SelectedItem)

            srValue.Date = Me.dclDateOfEvent.DateValue
            srValue.Ratio = CDec(Me.dtxRatio.Text)

            For Each sline In Me.pnlLines.Controls
                ' The before and after figures are parsed back from the labels, so the record
                ' keeps the values as FillLines formatted them to six places.
                srValueInner = New SplitConsolidationRecordInnerLine(sline.lblAssetID.Text, CDec(sline.lblNumberOfUnitsBefore.Text), CDec(sline.lblCostBasePerUnitBefore.Text), CDec(sline.lblNUmberOfUnitsAfter.Text), CDec(sline.lblCostBasePerUnitAfter.Text))
                srValue.SplitConsolidationLines.Add(srValueInner)
            Next

            Me.atcAttachments.AttachItems(srValue)
            GlobalValues.CurrentEntity.SplitConsolidationCollection.Add(srValue)

            For Each sline In Me.pnlLines.Controls
                finTemp = CType(sline.Tag, FinancialStandard)
                'Update the CostBasePerUnit
                dblRatio = 1 / CDec(Me.dtxRatio.Text)
                finTemp.CostBasePerUnit = finTemp.CostBasePerUnit * (1 / dblRatio)
                'update the ownershiprecord
                finTemp.OwnershipRecord.Add(Me.dclDateOfEvent.DateValue, dblRatio * finTemp(Me.dclDateOfEvent.DateValue))
                'Save the file
                GlobalValues.CurrentEntity.AssetCollection.Update(finTemp)
            Next

            ' Inputs are cleared and the mode reset before the tree is redrawn so that the new
            ' record appears under its code.
            Call Utilities.ClearControls(Me.grpMain)

            Me.Mode = FormMode.View

            Call DrawTree()

            Controller.SaveCurrentEntity(False)
        End If
    End Sub

    Private Sub trvItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        ' Mode is set first because View disables attachments; the record branch then turns them
        ' back on.
        Me.Mode = FormMode.View

        If Not (Me.trvItems.SelectedNode.Tag Is Nothing) AndAlso TypeOf (Me.trvItems.SelectedNode.Tag) Is SplitConsolidationRecord Then
            Me.atcAttachments.Enabled = True
            Call ShowSplitRecord(CType(Me.trvItems.SelectedNode.Tag, SplitConsolidationRecord))
        Else
            Utilities.ClearControls(Me.grpMain)
        End If
    End Sub

    ''' <summary>
    ''' Fills the details from a stored record. Setting class, code, date and ratio fires their
    ''' change handlers, which rebuild the panel from current holdings. The panel is then cleared
    ''' and rebuilt from the record's own lines, whose Tag is the inner line that btnRemove_Click
    ''' reads.
    ''' </summary>
    Private Sub ShowSplitRecord(ByVal argRecord As SplitConsolidationRecord)
        Dim obj As Object
        Dim strTemp As String
        Dim asset As Asset
        Dim sline As SplitConsolidationLine
        Dim srInner As SplitConsolidationRecordInnerLine
        Dim srTemp As SplitConsolidationRecord = argRecord

        For Each obj In Me.cboAssetClass.Items
            If TypeOf (obj) Is AssetClass AndAlso CType(obj, AssetClass).Number.Equals(argRecord.AssetClassNumber) Then Me.cboAssetClass.SelectedItem = obj
        Next

        ' The code list was just rebuilt from assets holding units today, so the stored code is
        ' only reselected if it still appears there.
        For Each strTemp In Me.cboAssetCode.Items
            If strTemp.Equals(argRecord.AssetCode) Then Me.cboAssetCode.SelectedItem = strTemp
        Next

        Me.dclDateOfEvent.DateValue = argRecord.Date
        Me.dtxRatio.Text = CStr(argRecord.Ratio)

        Me.pnlLines.Controls.Clear()

        Dim blnMessagePresented As Boolean = False
        For Each srInner In argRecord.SplitConsolidationLines
            sline = New SplitConsolidationLine
            sline.lblAssetID.Text = srInner.AssetID
            asset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(srInner.AssetID), Asset)
            If Not (asset Is Nothing) Then
                sline.lblAssetDesc.Text = asset.ToString
            Else
                ' The warning is shown once per record, however many of its assets are missing.
                If Not blnMessagePresented Then
                    Windows.Forms.MessageBox.Show("One or more of the Assets affected by this Split or Consolidation have since been Removed." & vbNewLine & vbNewLine & "The lines relating to those Assets are shown with a red background.", "Missing Asset", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                    blnMessagePresented = True
                End If
                sline.BackColor = Color.Red
            End If

            sline.lblNumberOfUnitsBefore.Text = CStr(srInner.NumberOfUnitsBefore)
            sline.lblNUmberOfUnitsAfter.Text = CStr(srInner.NumberOfUnitsAfter)
            sline.lblCostBasePerUnitBefore.Text = CStr(srInner.CostBaseBefore)
            sline.lblCostBasePerUnitAfter.Text = CStr(srInner.CostBaseAfter)

            ' Rows whose asset is missing keep the red background; the rest are shaded on even
            ' zero-based positions, counted before the row is added.
            If Not (asset Is Nothing) AndAlso CDec(Me.pnlLines.Controls.Count) Mod 2 = 0 Then
                sline.BackColor = SystemColors.ControlLight
            End If

            ' Rows stack 24 pixels apart: the third row, with two already in the panel, sits at y
            ' = 48.
            sline.Location = New Point(0, Me.pnlLines.Controls.Count * 24)
            sline.Tag = srInner

            Me.pnlLines.Controls.Add(sline)
        Next

        Me.atcAttachments.SetLinkedObject(CType(argRecord, ManageInvestObjectBase))
        srTemp = Nothing
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Only a selected record node is updated, after its attachments are stored back onto it.
        ' Any other selection only shows the message, and both paths save the entity.
        If Not (Me.trvItems.SelectedNode Is Nothing) AndAlso Not (Me.trvItems.SelectedNode.Tag Is Nothing) AndAlso TypeOf (Me.trvItems.SelectedNode.Tag) Is SplitConsolidationRecord Then
            Dim s As SplitConsolidationRecord = CType(Me.trvItems.SelectedNode.Tag, SplitConsolidationRecord)

            Me.atcAttachments.AttachItems(s)

            GlobalValues.CurrentEntity.SplitConsolidationCollection.Update(s)
        Else
            Windows.Forms.MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End If

        Me.Mode = FormMode.View
        Call Controller.SaveCurrentEntity(False)
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, opening the offending drop-down where
    ''' there is one.
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        If Me.cboAssetClass.SelectedIndex = 0 Then
            Windows.Forms.MessageBox.Show("Please select an Asset Class.", "No Asset Class Selected", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Me.cboAssetClass.DroppedDown = True
            Return False
        ElseIf Me.cboAssetCode.SelectedIndex = 0 Then
            Windows.Forms.MessageBox.Show("Please select an Asset Code.", "No Asset Code Selected", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Me.cboAssetCode.DroppedDown = True
            Return False
        ElseIf Me.dclDateOfEvent.DateValue = Nothing OrElse Me.dclDateOfEvent.DateValue < GlobalValues.CurrentEntity.StartOfPeriod OrElse Me.dclDateOfEvent.DateValue > GlobalValues.CurrentEntity.EndOfPeriod Then
            Windows.Forms.MessageBox.Show("Please enter a valid date, that is between the Start Date (" & GlobalValues.CurrentEntity.StartOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") and End date (" & GlobalValues.CurrentEntity.EndOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ") for this Entity.", "Date Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Return False
        ElseIf Me.pnlLines.Controls.Count = 0 Then
            Windows.Forms.MessageBox.Show("Please enter a Ratio greater than zero, for an Asset Code with units held on the Date of Event.", "No Assets Affected", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub SaveChanges()
    End Sub

    Private Sub cboAssetCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssetCode.SelectedIndexChanged
        Call Me.FillLines()
    End Sub

    Private Sub dclDateOfEvent_DateChanged(ByVal dteDateValue As Date) Handles dclDateOfEvent.DateChanged
        Call Me.FillLines()
    End Sub

    Private Sub dtxRatio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxRatio.TextChanged
        ' A negative entry is replaced by "0.0000", which raises this handler again; zero passes
        ' the check and FillLines then leaves the panel empty.
        If CDec(Me.dtxRatio.Text) < 0 Then
            Windows.Forms.MessageBox.Show("The Ratio of a Split or Consolidation must be no less than zero.", "Negative Amount", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Me.dtxRatio.Text = "0.0000"
        Else
            Call Me.FillLines()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the preview rows for every asset in the chosen class with the chosen code that
    ''' holds units on the event date. Each row shows units before and after as units / ratio and
    ''' cost base per unit as cost × ratio, and keeps the asset in its Tag for btnAdd_Click.
    ''' </summary>
    Private Sub FillLines()
        Dim dblRatio As Decimal
        Dim fin As Asset
        Dim sline As SplitConsolidationLine

        Me.pnlLines.Controls.Clear()

        ' The panel stays empty until a date and a non-zero ratio are set, which also prevents a
        ' division by zero below.
        If Me.dclDateOfEvent.DateValue <> Nothing AndAlso CDec(Me.dtxRatio.Text) <> 0 Then

            If Me.cboAssetCode.SelectedIndex <> 0 Then

                For Each fin In GlobalValues.CurrentEntity.AssetCollection.Items
                    If fin.AssetClassNumber.Equals(CType(Me.cboAssetClass.SelectedItem, AssetClass).Number) AndAlso _
                       CType(fin, FinancialStandard).Code.Equals(Me.cboAssetCode.SelectedItem) AndAlso _
                       CType(fin, FinancialStandard).Item(Me.dclDateOfEvent.DateValue) > 0 Then

                        sline = New SplitConsolidationLine
                        dblRatio = 1 / CDec(Me.dtxRatio.Text)

                        sline.lblAssetID.Text = CType(fin, FinancialStandard).ID
                        sline.lblAssetDesc.Text = CType(fin, FinancialStandard).ToString()

                        sline.lblCostBasePerUnitBefore.Text = Utilities.FormatNumber(CType(fin, FinancialStandard).CostBasePerUnit, 6, True)
                        sline.lblCostBasePerUnitAfter.Text = Utilities.FormatNumber((1 / dblRatio) * CType(fin, FinancialStandard).CostBasePerUnit, 6, True)

                        sline.lblNumberOfUnitsBefore.Text = Utilities.FormatNumber(CType(fin, FinancialStandard).Item(Me.dclDateOfEvent.DateValue), 6, True)
                        sline.lblNUmberOfUnitsAfter.Text = Utilities.FormatNumber(dblRatio * CType(fin, FinancialStandard).Item(Me.dclDateOfEvent.DateValue), 6, True)

                        sline.Location = New Point(0, Me.pnlLines.Controls.Count * 24)

                        sline.Tag = CType(fin, FinancialStandard)

                        ' Even zero-based rows are shaded so that lines alternate in color.
                        If CDec(Me.pnlLines.Controls.Count Mod 2) = 0 Then
                            sline.BackColor = SystemColors.ControlLight
                        End If

                        Me.pnlLines.Controls.Add(sline)

                    End If
                Next
            End If
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim srTemp As SplitConsolidationRecord
        Dim sbTemp, sbResults As System.Text.StringBuilder
        Dim fin As FinancialBase
        Dim srLine As SplitConsolidationRecordInnerLine
        Dim strMessage As String
        Dim finSave As FinancialStandard
        Dim sline As SplitConsolidationLine
        Dim srLineInner As SplitConsolidationRecordInnerLine

        ' The selected node must carry a record; ShowSplitRecord has then already filled the panel
        ' with that record's lines.
        If Me.trvItems.SelectedNode Is Nothing OrElse Me.trvItems.SelectedNode.Tag Is Nothing OrElse Not (TypeOf (Me.trvItems.SelectedNode.Tag) Is SplitConsolidationRecord) Then
            Windows.Forms.MessageBox.Show("Please select a Split or Consolidation to Remove.", "None Selected", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Every affected asset is checked against FinancialAssetActivity.ValidationString before
        ' anything is changed, so an activity that conflicts with the event date stops the removal
        ' with nothing reversed. Missing assets need the user's consent to go on.
        For Each srLine In CType(Me.trvItems.SelectedNode.Tag, SplitConsolidationRecord).SplitConsolidationLines
            fin = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(srLine.AssetID), FinancialBase)
            If Not (fin Is Nothing) Then
                strMessage = FinancialAssetActivity.ValidationString(fin.ID, fin.ToString, CType(Me.cboAssetClass.SelectedItem, AssetClass).Number, Me.dclDateOfEvent.DateValue, "Split or consolidation")
                If strMessage.Trim.Length > 0 Then
                    Windows.Forms.MessageBox.Show(strMessage, "Chronological order violated", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
                    Exit Sub
                End If
            Else
                If Windows.Forms.MessageBox.Show(srLine.AssetID & " could not be found and may have been deleted." & vbNewLine & vbNewLine & "Continue with reversal?", "Warning", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Next

        srTemp = CType(Me.trvItems.SelectedNode.Tag, SplitConsolidationRecord)

        sbTemp = New System.Text.StringBuilder
        sbTemp.Append("Removal of a Split or Consolidation will affect all of the Assets which were subject to this event." & vbNewLine & vbNewLine)
        sbTemp.Append("The removal will reverse the effects of the original event.  Removal is permanent." & vbNewLine & vbNewLine)
        sbTemp.Append("Are you sure you would like to permanently Remove the Split or Consolidation recorded for " & srTemp.AssetCode & " on the " & srTemp.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " and reverse its effects?" & vbNewLine & vbNewLine)

        sbResults = New System.Text.StringBuilder
        sbResults.Append("Results of removal:" & vbNewLine & vbNewLine)

        If Windows.Forms.MessageBox.Show(sbTemp.ToString, "Please Confirm", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            For Each sline In Me.pnlLines.Controls
                finSave = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(sline.lblAssetID.Text), FinancialStandard)
                srLineInner = CType(sline.Tag, SplitConsolidationRecordInnerLine)
                If Not (finSave Is Nothing) Then
                    ' Reversal writes the stored before values back: the holding on the event date
                    ' and the cost base per unit.
                    finSave(Me.dclDateOfEvent.DateValue) = srLineInner.NumberOfUnitsBefore
                    finSave.CostBasePerUnit = srLineInner.CostBaseBefore
                    sbResults.Append("Split for asset: " & finSave.ToString & " reversed and removed successfully." & vbNewLine)
                Else
                    sbResults.Append("Split for asset id: " & sline.lblAssetID.Text & " could not be reversed because the asset no longer exists. The operation has been cancelled." & vbNewLine)
                End If
            Next
            GlobalValues.CurrentEntity.SplitConsolidationCollection.Remove(CType(Me.trvItems.SelectedNode.Tag, SplitConsolidationRecord))
            ' The results are only shown when the text is under 500 characters.
            If sbResults.ToString.Length < 500 Then Windows.Forms.MessageBox.Show(sbResults.ToString, "Results", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Controller.SaveCurrentEntity(False)
            Me.DrawTree()
            ' Selecting the root fires trvItems_AfterSelect, which clears the details because the
            ' root has no Tag.
            Me.trvItems.SelectedNode = Me.trvItems.Nodes(0)
        End If
    End Sub
End Class
