' Records capital returns on the current entity's financial assets, and reverses them. A tree
' lists each financial asset class, its blocks and the capital return records that match on class
' number and code. Selecting a record shows it read-only. In Add mode the user picks class, code,
' date, bank and an amount, and FillLines spreads that amount over every matching asset that holds
' units on the date. Adding stores a CapitalReturnRecord, posts a general journal, lowers each
' asset's cost base per unit and saves the entity. Removing undoes these steps. The Mode property
' decides which controls are usable.
Imports System.Text

Public Class FrmCapitalReturn
    ''' <summary>
    ''' Backing field for Mode; the setter assigns it only after it has applied the control state
    ''' for the new mode.
    ''' </summary>
    Private enuMode As FormMode


    ''' <summary>
    ''' Each combo box gets a placeholder at index 0, which ValidateInformation and FillLines treat
    ''' as "nothing chosen". Setting cboAssetClass.SelectedIndex to 0 fires
    ''' cboAssetClass_SelectedIndexChanged, which leaves cboAssetCode holding only its placeholder.
    ''' </summary>
    Private Sub FrmCapitalReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "CapitalReturn.htm")

        DrawTree()
        Mode = FormMode.View

        cboAssetClass.Items.Clear()
        cboAssetClass.Items.Add("-- Select --")

        ' Uses the same filter as DrawTree (financial and not undefined), so the combo box offers
        ' the same classes the tree lists.
        For Each oasClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If oasClass.IsFinancial AndAlso Not oasClass.Undefined Then
                cboAssetClass.Items.Add(oasClass)
            End If
        Next

        cboAssetCode.Items.Clear()
        cboAssetCode.Items.Add("--Select--")


        cboAssetClass.SelectedIndex = 0

        cboBanks.Items.Clear()
        cboBanks.Items.Add("--Select--")

        For Each oBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            cboBanks.Items.Add(oBank)
        Next

        cboBanks.SelectedIndex = 0

    End Sub

#Region "Interface and Properties"
    ''' <summary>
    ''' Add hides the navigation buttons, locks the tree, clears grpMain and enables the entry
    ''' panels. View unlocks the tree and disables the detail panel, attachments and asset details,
    ''' so a record that is shown cannot be edited. Any other value changes no controls but is still
    ''' stored.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            Select Case Value

                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    trvItems.Enabled = False

                    Utilities.ClearControls(grpMain)

                    grpMain.Enabled = True
                    PnlDetails.Enabled = True
                    atcAttachments.Enabled = True
                    grpAssetDetails.Enabled = True


                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True

                    btnRemove.Visible = True
                    trvItems.Enabled = True
                    grpMain.Enabled = True
                    PnlDetails.Enabled = False
                    atcAttachments.Enabled = False
                    grpAssetDetails.Enabled = False
            End Select

            enuMode = Value

        End Set
    End Property

#End Region

#Region "Interface SUBS and FUNCS"

    ''' <summary>
    ''' Builds three levels under a single root: class, then each block that oasClass(Today)
    ''' returns, then capital return nodes. Only the capital return nodes get a Tag, which
    ''' AfterSelect, btnRemove and cmdSave test for. A block with no returns still appears as an
    ''' empty node. A record whose class and code match no current block does not appear.
    ''' </summary>
    Private Sub DrawTree()
        trvItems.Nodes.Clear()

        Dim ndeRootNode As New TreeNode("All Financial Assets")

        For Each oasClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If Not oasClass.Undefined AndAlso oasClass.IsFinancial Then
                Dim ndeClassNode As New TreeNode(oasClass.Name)

                For Each oBlock As FinancialBlock In oasClass(Today)
                    Dim ndeBlockNode As New TreeNode(oBlock.Code)

                    ' The whole capital return collection is scanned once per block, so the cost
                    ' grows with blocks times records.
                    For Each oCapRet As CapitalReturnRecord In GlobalValues.CurrentEntity.CapitalReturnCollection.Items
                        If oCapRet.AssetClassNumber.Equals(oBlock.ClassNumber) AndAlso oCapRet.AssetCode.Equals(oBlock.Code) Then
                            Dim ndeCapRet As New TreeNode(oCapRet.ToString)
                            ndeCapRet.Tag = oCapRet
                            ndeBlockNode.Nodes.Add(ndeCapRet)
                        End If
                    Next

                    ndeClassNode.Nodes.Add(ndeBlockNode)

                Next
                ndeRootNode.Nodes.Add(ndeClassNode)

            End If
        Next
        trvItems.Nodes.Add(ndeRootNode)
        ' Only the root is expanded; class nodes start collapsed.
        ndeRootNode.Expand()
    End Sub

    ''' <summary>
    ''' Refills the code list for the chosen class. Each asset in the class that holds units today
    ''' (its indexer with Today is above 0) adds its code once; Contains keeps a code out when
    ''' several assets share it. Every asset of the class is cast to FinancialStandard.
    ''' </summary>
    Private Sub cboAssetClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssetClass.SelectedIndexChanged
        cboAssetCode.Items.Clear()
        cboAssetCode.Items.Add("--Select--")

        If Not cboAssetClass.SelectedIndex = 0 Then
            For Each oAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                If oAsset.AssetClassNumber.Equals(CType(cboAssetClass.SelectedItem, AssetClass).Number) Then
                    Dim oFinAsset As FinancialStandard = CType(oAsset, FinancialStandard)
                    If oFinAsset(Today) > 0 AndAlso Not cboAssetCode.Items.Contains(oFinAsset.Code) Then
                        cboAssetCode.Items.Add(oFinAsset.Code)
                    End If
                End If
            Next
        End If

        ' Resetting to the placeholder fires cboAssetCode_SelectedIndexChanged, so FillLines runs
        ' and, with index 0, only clears the panel.
        cboAssetCode.SelectedIndex = 0
    End Sub

    Private Sub SaveChanges()

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows one message and returns False. The
    ''' date must be set (not Date.MinValue) and lie within StartOfPeriod to EndOfPeriod inclusive.
    ''' Last, each asset in the panel is checked through FinancialAssetActivity.ValidationString for
    ''' the event date.
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        If cboAssetClass.SelectedIndex = 0 Then
            MessageBox.Show("Please select an Asset Class.", "No Asset Class Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Opening the drop-down points the user at the field that failed.
            cboAssetClass.DroppedDown = True
            Return False
        ElseIf cboAssetCode.SelectedIndex = 0 Then
            MessageBox.Show("Please select an Asset Code.", "No Asset Code Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboAssetCode.DroppedDown = True
            Return False
        ElseIf dclDateOfEvent.DateValue.Equals(Date.MinValue) OrElse dclDateOfEvent.DateValue < GlobalValues.CurrentEntity.StartOfPeriod OrElse dclDateOfEvent.DateValue > GlobalValues.CurrentEntity.EndOfPeriod Then
            MessageBox.Show("Please enter a valid date, that is between the Start Date (" + GlobalValues.CurrentEntity.StartOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + ") and End date (" + GlobalValues.CurrentEntity.EndOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + ") for this Entity.", "Date Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        ElseIf cboBanks.SelectedIndex = 0 Then
            MessageBox.Show("Please select a Bank Account as the destination of the capital returned.", "No Bank Account Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            ' With no lines in the panel validation fails. Any
            ' non-blank string from ValidationString stops the add.
            If pnlLines.Controls.Count = 0 Then
                MessageBox.Show("Please enter a capital return amount for an Asset Code with units held on the Date of Event.", "No Capital Return Lines", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' Every control in pnlLines is cast to CapitalReturnLine; FillLines and
            ' ShowCapitalReturn add only that type.
            For Each oAssetLine As CapitalReturnLine In pnlLines.Controls
                Dim strValid As String = FinancialAssetActivity.ValidationString(oAssetLine.Asset.ID, oAssetLine.Asset.ToString(), CType(cboAssetClass.SelectedItem, AssetClass).Number, dclDateOfEvent.DateValue, "Capital return")

                If strValid.Trim.Length > 0 Then
                    MessageBox.Show(strValid, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            Next
            Return True
        End If
    End Function


    ''' <summary>
    ''' Any change to the code, date or amounts reruns FillLines, so the panel always reflects the
    ''' current inputs.
    ''' </summary>
    Private Sub cboAssetCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssetCode.SelectedIndexChanged
        FillLines()

    End Sub

    Private Sub dclDateOfEvent_DateChanged(ByVal dteDateValue As Date) Handles dclDateOfEvent.DateChanged
        FillLines()
    End Sub

    ''' <summary>
    ''' Leaves the panel empty and exits when any input is missing or out of period, or when both
    ''' amounts are zero. Example: assets A with 100 units and B with 300 units on the date, total
    ''' mode with 800: decTotal is 800 and decPerUnit is 800 / 400 = 2, giving lines of 200 and 600.
    ''' In per-unit mode with 1.5, decTotal is 400 * 1.5 = 600, and the division gives back 1.5.
    ''' </summary>
    Private Sub FillLines()
        pnlLines.Controls.Clear()
        If cboAssetClass.SelectedIndex = 0 OrElse cboAssetCode.SelectedIndex = 0 OrElse dclDateOfEvent.DateValue.Equals(Date.MinValue) OrElse dclDateOfEvent.DateValue < GlobalValues.CurrentEntity.StartOfPeriod OrElse dclDateOfEvent.DateValue > GlobalValues.CurrentEntity.EndOfPeriod _
        OrElse (cbxReturnTotal.DecimalValue = 0D AndAlso cbxReturnPerUnit.DecimalValue = 0D) Then : Exit Sub

        End If

        Dim decStandardUnitNumber, decTotalUnitNumber, decPerUnit, decTotal As Decimal
        For Each oAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If oAsset.AssetClassNumber.Equals(CType(cboAssetClass.SelectedItem, AssetClass).Number) AndAlso CType(oAsset, FinancialStandard).Code.Equals(cboAssetCode.SelectedItem) _
            AndAlso CType(oAsset, FinancialStandard)(dclDateOfEvent.DateValue) > 0 Then
                decStandardUnitNumber += CType(oAsset, FinancialStandard)(dclDateOfEvent.DateValue)

            End If
        Next

        ' Collects the assets of the chosen class and code that hold more than zero units on the
        ' event date; these become the panel lines.
        Dim alAssets As New ArrayList
        For Each oAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If oAsset.AssetClassNumber.Equals(CType(cboAssetClass.SelectedItem, AssetClass).Number) AndAlso CType(oAsset, FinancialBase).Code.Equals(cboAssetCode.SelectedItem) _
                AndAlso CType(oAsset, FinancialBase)(dclDateOfEvent.DateValue) > 0 Then
                alAssets.Add(oAsset)
            End If
        Next

        For Each oFinAsset As FinancialBase In alAssets
            decTotalUnitNumber += oFinAsset(dclDateOfEvent.DateValue)


        Next

        ' The radio button decides which box is used; the value in the other box is ignored even
        ' when it is non-zero.
        If radReturnTotal.Checked = True Then
            decTotal = cbxReturnTotal.DecimalValue
        Else
            decTotal = decTotalUnitNumber * cbxReturnPerUnit.DecimalValue
        End If


        ' Zero units means no matching holdings, so the panel stays empty and ValidateInformation
        ' will refuse the add.
        If Not decTotalUnitNumber = 0 Then
            decPerUnit = decTotal / decTotalUnitNumber
        Else
            Exit Sub
        End If

        For Each oFinAsset As FinancialBase In alAssets
            Dim oCapReturnLine As New CapitalReturnLine
            oCapReturnLine.EffectiveDate = dclDateOfEvent.DateValue
            oCapReturnLine.Asset = oFinAsset
            oCapReturnLine.CapitalReturnTotalOnLine = decPerUnit * oCapReturnLine.Asset(dclDateOfEvent.DateValue)
            oCapReturnLine.CapitalReturnPerUnitOnLine = decPerUnit
            ' Rows are stacked 24 pixels apart using the count before adding, so the first row
            ' sits at y = 0.
            oCapReturnLine.Location = New Point(0, pnlLines.Controls.Count * 24)
            oCapReturnLine.UpdateLine()
            pnlLines.Controls.Add(oCapReturnLine)
        Next


    End Sub

    ''' <summary>
    ''' Only one amount box is enabled at a time, matching the radio button that FillLines reads.
    ''' </summary>
    Private Sub radReturnTotal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReturnTotal.CheckedChanged
        If radReturnTotal.Checked Then
            cbxReturnTotal.Enabled = True
            cbxReturnPerUnit.Enabled = False

        Else

            cbxReturnTotal.Enabled = False
            cbxReturnPerUnit.Enabled = True

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pnlLines.Controls.Clear()
        For i As Integer = 1 To 30
            Dim nCapitalReturn As New CapitalReturnLine
            nCapitalReturn.Location = New Point(0, i * 24)

            pnlLines.Controls.Add(nCapitalReturn)

        Next
    End Sub

    Private Sub cbxReturnPerUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxReturnPerUnit.TextChanged, cbxReturnTotal.TextChanged
        FillLines()
    End Sub

    ''' <summary>
    ''' Relies on the selected node having been loaded by ShowCapitalReturn through AfterSelect, so
    ''' the class combo, the date and the panel describe the chosen record. A first pass checks
    ''' every asset on the record, and any validation message aborts before anything changes. An
    ''' asset that cannot be found asks whether to continue. Then come confirmation, the
    ''' transaction, restoring the cost bases, removing the record, saving and redrawing.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If trvItems.SelectedNode Is Nothing OrElse trvItems.SelectedNode.Tag Is Nothing OrElse Not TypeOf trvItems.SelectedNode.Tag Is CapitalReturnRecord Then
            MessageBox.Show("Please select a capital return to reverse.", "None Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        For Each oCapReturnLine As CapitalReturnRecordInnerLine In CType(trvItems.SelectedNode.Tag, CapitalReturnRecord).Lines
            Dim oAssetLine As FinancialBase = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(oCapReturnLine.AssetID), FinancialBase)
            If Not oAssetLine Is Nothing Then
                ' dclDateOfEvent holds the record's own date of event, set by ShowCapitalReturn
                ' when the node was selected.
                Dim strValid As String = FinancialAssetActivity.ValidationString(oAssetLine.ID, oAssetLine.ToString(), CType(cboAssetClass.SelectedItem, AssetClass).Number, dclDateOfEvent.DateValue, "Capital return reversal")
                If strValid.Trim.Length > 0 Then
                    MessageBox.Show(strValid, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                If MessageBox.Show(oCapReturnLine.AssetID + " could not be found and may have been deleted." + vbNewLine + vbNewLine + "Continue with reversal?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Next


        Dim oCapitalReturn As CapitalReturnRecord = CType(trvItems.SelectedNode.Tag, CapitalReturnRecord)
        Dim strWarning As New StringBuilder
        strWarning.Append("Removal of a Capital Return will affect all of the Assets which were subject to this event." + vbNewLine + vbNewLine)
        strWarning.Append("The removal will reverse the effects of the original event.  Removal is permanent." + vbNewLine)
        strWarning.Append("The transaction created to record the receipt of the capital returned will be reversed." + vbNewLine + vbNewLine)
        strWarning.Append("Are you sure you would like to permanently remove the Capital Return recorded for " + oCapitalReturn.AssetCode + " on the " + oCapitalReturn.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + " and reverse its effects?" + vbNewLine + vbNewLine)

        Dim strRemovalResult As New StringBuilder
        strRemovalResult.Append("Results of removal:" + vbNewLine + vbNewLine)

        ' Answering No leaves the record, its transaction and the assets unchanged.
        If MessageBox.Show(strWarning.ToString, "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then


            ' Three outcomes: the transaction is not found (the user is told to reverse it
            ' manually), it is already reversed (information only), or the user is asked and
            ' Reverse(True) is tried and its result reported. The removal goes on below in every
            ' case.
            Dim oTrans As Transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(oCapitalReturn.TransactionID), Transaction)

            If oTrans Is Nothing Then
                MessageBox.Show("The transaction (ID:" + oCapitalReturn.TransactionID + ") created as part of this capital return could not be found." + vbNewLine + vbNewLine + "Please reverse this transaction manually.", "Transaction not found.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf oTrans.Reversed = True Then
                MessageBox.Show("The transaction (ID:" + oCapitalReturn.TransactionID + ") created as part of this capital return has already been reversed from another source." + vbNewLine + "Automatic Reversal is not neccessary.", "Transaction already reversed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf MessageBox.Show("The transaction (ID:" + oCapitalReturn.TransactionID + ") created as part of this capital return needs to be reversed to process a complete reversal." + vbNewLine + "Would you like this reversal to be performed now?", "Transaction reversal needed.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                If oTrans.Reverse(True) Then
                    MessageBox.Show("Reversal successful.", "Success.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Reversal could not be processed." + vbNewLine + vbNewLine + "Please reverse transaction " + oCapitalReturn.TransactionID + " manually.", "Failed.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            ' -------------------------------- 

            For Each oCapRetLine As CapitalReturnLine In pnlLines.Controls
                ' These panel lines were built by ShowCapitalReturn: lblAssetID holds the asset
                ' ID, and Tag holds the stored inner line whose CostBasePerUnitBeforeReturn is
                ' written back, undoing the subtraction made in btnAdd_Click.
                Dim oFS As FinancialStandard = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(oCapRetLine.lblAssetID.Text), FinancialStandard)
                Dim oLineInfo As CapitalReturnRecordInnerLine = CType(oCapRetLine.Tag, CapitalReturnRecordInnerLine)
                If Not oFS Is Nothing Then
                    oFS.CostBasePerUnit = oLineInfo.CostBasePerUnitBeforeReturn
                    strRemovalResult.Append("Capital Return: " + oFS.ToString + " reversed and removed successfully." + vbNewLine)
                Else
                    strRemovalResult.Append("Capital Return: " + oCapRetLine.lblAssetID.Text + " could not be reversed because the asset no longer exists. The operation has been cancelled." + vbNewLine)
                End If
            Next

            ' The record is removed even when some assets were missing.
            GlobalValues.CurrentEntity.CapitalReturnCollection.Remove(CType(trvItems.SelectedNode.Tag, CapitalReturnRecord))

            ' The summary is shown only when it is under 500 characters.
            If strRemovalResult.ToString.Length < 500 Then
                MessageBox.Show(strRemovalResult.ToString, "Results", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Controller.SaveCurrentEntity(False)

            DrawTree()

            ' Selecting the root fires AfterSelect, and because the root has no Tag the entry
            ' fields are cleared.
            trvItems.SelectedNode = trvItems.Nodes(0)


        End If


    End Sub

#End Region

#Region "Buttons, Menus and tree"


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Mode = FormMode.Add
        Utilities.ClearControls(grpMain)

    End Sub

    ''' <summary>
    ''' Returns to View and clears the entry fields, discarding any unsaved input.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Mode = FormMode.View
        Utilities.ClearControls(grpMain)

    End Sub

    ''' <summary>
    ''' Order: validate, confirm, build the record and its inner lines, build and process the
    ''' journal, then reduce cost bases, store the record, redraw and save. If processing fails, the
    ''' user may still record the asset effects; TransactionID is then never set.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateInformation() Then

            Dim sbConfirm As New StringBuilder
            sbConfirm.Append("Are you sure you wish to add a Capital Return with the following information?" + vbNewLine + vbNewLine)
            sbConfirm.Append(cboAssetCode.SelectedItem.ToString + " in Asset Class: " + cboAssetClass.SelectedItem.ToString + vbNewLine)
            sbConfirm.Append("Date of Event: " + dclDateOfEvent.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + vbNewLine)

            ' The confirmation shows the per-unit text when radRepaymentPerUnit is checked and the
            ' total text otherwise.
            If radRepaymentPerUnit.Checked Then
                sbConfirm.Append("Return per unit: " + cbxReturnPerUnit.Text + vbNewLine + vbNewLine)
            Else : sbConfirm.Append("Return total: " + cbxReturnTotal.Text + vbNewLine + vbNewLine)
            End If
            sbConfirm.Append("Proceed?")

            If Windows.Forms.MessageBox.Show(sbConfirm.ToString, "Proceed?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub


            Dim nCapRet As New CapitalReturnRecord

#Region "Set trans record values "
            nCapRet.AssetClassNumber = CType(cboAssetClass.SelectedItem, AssetClass).Number
            nCapRet.AssetCode = CStr(cboAssetCode.SelectedItem)
            nCapRet.BankAccountID = CType(cboBanks.SelectedItem, BankAccount).ID
            nCapRet.DateOfEvent = dclDateOfEvent.DateValue
            nCapRet.EnteredAsPerUnit = radRepaymentPerUnit.Checked
            nCapRet.EnteredAsTotal = radReturnTotal.Checked
            ' Only the amount that was entered is stored; the other keeps its default.
            If radRepaymentPerUnit.Checked = True Then
                nCapRet.ReturnPerUnit = cbxReturnPerUnit.DecimalValue
            Else
                nCapRet.ReturnTotal = cbxReturnTotal.DecimalValue
            End If

            atcAttachments.AttachItems(nCapRet)

#End Region

            '------------------------------
            'add trans record info
            Dim decTotalReturn As Decimal = 0D
            For Each oCapReturnLine As CapitalReturnLine In pnlLines.Controls
                ' Each inner line keeps the asset ID, the units on the event date, the cost base
                ' per unit before, the return per unit, and after = before - per unit. For
                ' example, 5.00 - 2 gives 3.00. The before value is what btnRemove_Click restores.
                nCapRet.Lines.Add(New CapitalReturnRecordInnerLine(oCapReturnLine.Asset.ID, oCapReturnLine.Asset(dclDateOfEvent.DateValue),
                                                                   oCapReturnLine.Asset.CostBasePerUnit, oCapReturnLine.CapitalReturnPerUnitOnLine,
                                                                   oCapReturnLine.Asset.CostBasePerUnit - oCapReturnLine.CapitalReturnPerUnitOnLine))
                ' The total is units times per-unit return summed over the lines, for example 100
                ' * 2 + 300 * 2 = 800. This matches the sum of CapitalReturnTotalOnLine, so the
                ' debit equals the credits.
                decTotalReturn += oCapReturnLine.Asset(dclDateOfEvent.DateValue) * oCapReturnLine.CapitalReturnPerUnitOnLine
            Next
            '------------------------------


            '------------------------------
            'add transaction record

            Dim oSingleTransaction As New Transaction()

            oSingleTransaction.Type = TransactionType.GeneralJournal
            oSingleTransaction.DateCreated = Today
            oSingleTransaction.DateMarked = dclDateOfEvent.DateValue
            oSingleTransaction.AdditionalInfoType = AdditionalInfoType.CapitalReturn

            If radRepaymentPerUnit.Checked = True Then
                oSingleTransaction.Memo = "Capital Return for " + CStr(cboAssetCode.SelectedItem) + " of " + cbxReturnPerUnit.Text + " per unit."
            Else
                oSingleTransaction.Memo = "Capital Return for " + CStr(cboAssetCode.SelectedItem) + " of " + cbxReturnTotal.Text + " total."
            End If

            oSingleTransaction.PaymentReceiptJournalType = "Neither"


            oSingleTransaction.AdditionalInfoType = AdditionalInfoType.CapitalReturn

            For Each oReturnLine As CapitalReturnLine In pnlLines.Controls
                Dim oSourceLine As FinancialBase = oReturnLine.Asset
                ' One credit per line, posted to that asset's account for its share of the return.
                Dim oItem As New LineItem(oSourceLine.AccountNumber, oReturnLine.CapitalReturnTotalOnLine, LineItemType.Credit, Nothing, "", "", False, False)
                oSingleTransaction.LineItems.Add(oItem)

            Next


            ' A single debit to the chosen bank's GL account for the full amount returned.
            Dim oItemcash As New LineItem(CType(cboBanks.SelectedItem, BankAccount).GLAccountNumber, decTotalReturn, LineItemType.Debit, Nothing, "", "", False, False)
            oSingleTransaction.LineItems.Add(oItemcash)

            ' TransactionID is stored only on success; btnRemove_Click later looks the transaction
            ' up by this ID.
            If oSingleTransaction.Process() Then
                MessageBox.Show("The following transaction has been processed as part of recording the capital return: " + vbNewLine + vbNewLine + oSingleTransaction.FullDisplayString() + vbNewLine, "Transaction Processed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                nCapRet.TransactionID = oSingleTransaction.ID
            Else
                If MessageBox.Show("The transaction to record this capital return could not be processed automatically." + vbNewLine + vbNewLine + "Do you wish to record the effects of the capital return on the assets and record the transaction manually?", "Error.", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub
            End If


            ' Cost bases are reduced only after the transaction step, and only if the user did not
            ' stop there; each changed asset is written back with Update.
            For Each oCapReturnLine As CapitalReturnLine In pnlLines.Controls
                oCapReturnLine.Asset.CostBasePerUnit = oCapReturnLine.Asset.CostBasePerUnit - oCapReturnLine.CapitalReturnPerUnitOnLine
                GlobalValues.CurrentEntity.AssetCollection.Update(oCapReturnLine.Asset)
            Next


            ' The record is added after the assets are updated, and DrawTree runs before the save
            ' so the new node appears at once.
            GlobalValues.CurrentEntity.CapitalReturnCollection.Add(nCapRet)
            Utilities.ClearControls(grpMain)
            Mode = FormMode.View
            DrawTree()
            Controller.SaveCurrentEntity(False)
        End If


    End Sub

    ''' <summary>
    ''' Forces View, so an Add in progress is abandoned. Record nodes load into the form; other
    ''' nodes clear it. Attachments are re-enabled for a record even though View disables them.
    ''' </summary>
    Private Sub trvItems_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        Mode = FormMode.View

        If Not trvItems.SelectedNode.Tag Is Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is CapitalReturnRecord Then
            atcAttachments.Enabled = True
            ShowCapitalReturn(CType(trvItems.SelectedNode.Tag, CapitalReturnRecord))
        Else
            Utilities.ClearControls(grpMain)
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from a stored record rather than recomputing it. Setting the class refills
    ''' the code list, which holds only the codes with units today, so a code not held today stays
    ''' on the placeholder. The bank is matched by ID, and the user is warned if it is missing.
    ''' Lines come from the stored inner lines, and assets that no longer exist are shown in red
    ''' with a single warning.
    ''' </summary>
    Private Sub ShowCapitalReturn(ByVal argRecord As CapitalReturnRecord)
        With argRecord

            ' The class must be selected before the code loop, because changing the class
            ' repopulates cboAssetCode.
            For Each oClass As Object In cboAssetClass.Items
                If TypeOf oClass Is AssetClass AndAlso CType(oClass, AssetClass).Number.Equals(argRecord.AssetClassNumber) Then
                    cboAssetClass.SelectedItem = oClass
                End If

            Next

            ' Every item in cboAssetCode is a string, the placeholder included, so the String loop
            ' variable holds for each one.
            For Each strCode As String In cboAssetCode.Items
                If strCode.Equals(argRecord.AssetCode) Then
                    cboAssetCode.SelectedItem = strCode
                End If
            Next

            dclDateOfEvent.DateValue = .DateOfEvent
            radRepaymentPerUnit.Checked = .EnteredAsPerUnit
            radReturnTotal.Checked = .EnteredAsTotal

            cbxReturnTotal.DecimalValue = .ReturnTotal
            cbxReturnPerUnit.DecimalValue = .ReturnPerUnit

            Dim blnExecuted As Boolean = False
            For Each oAccount As Object In cboBanks.Items
                If TypeOf oAccount Is BankAccount Then
                    Dim oAccount2 As BankAccount = CType(oAccount, BankAccount)
                    If oAccount2.ID.Equals(.BankAccountID) Then
                        cboBanks.SelectedItem = oAccount2
                        blnExecuted = True
                        Exit For
                    End If
                End If
            Next

            If Not blnExecuted Then
                MessageBox.Show("The bank account used to record the transaction for the selected Capital Return could not be found.  It may have been deleted.", "Bank Account Not Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cboBanks.SelectedIndex = 0
            End If

            ' The assignments above fire the handlers that run FillLines; clearing here drops
            ' those computed lines so the panel shows only the record's stored lines.
            pnlLines.Controls.Clear()

            Dim blnMissingAssetWarning As Boolean = False

            For Each oCapReturnLine As CapitalReturnRecordInnerLine In .Lines
                Dim oNCapRetLine As New CapitalReturnLine
                oNCapRetLine.lblAssetID.Text = oCapReturnLine.AssetID

                Dim oAsset As Asset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(oCapReturnLine.AssetID), Asset)

                If Not oAsset Is Nothing Then
                    oNCapRetLine.lblAssetDisplay.Text = oAsset.ToString
                Else
                    If Not blnMissingAssetWarning Then
                        MessageBox.Show("One or more of the assets affected by this capital return have since been removed." + vbNewLine + vbNewLine + "The lines relating to those Assets are shown with a red background.", "Missing Asset", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        blnMissingAssetWarning = True
                    End If
                    oNCapRetLine.BackColor = Color.Red
                End If

                oNCapRetLine.cbxCapReturnPerUnit.DecimalValue = oCapReturnLine.CapitalReturnPerUnit
                oNCapRetLine.cbxCostBasePerUnitAfterEvent.DecimalValue = oCapReturnLine.CostBasePerUnitAfterReturn
                oNCapRetLine.cbxCostBasePerUnitBeforeEvent.DecimalValue = oCapReturnLine.CostBasePerUnitBeforeReturn
                oNCapRetLine.dtxNumberOfUnitsAtEventDate.Text = CStr(oCapReturnLine.NumberOfUnitsOwnedOnEventDate)
                oNCapRetLine.Location = New Point(0, pnlLines.Controls.Count * 24)
                ' The Tag carries the stored inner line, which btnRemove_Click reads to restore
                ' cost bases.
                oNCapRetLine.Tag = oCapReturnLine
                pnlLines.Controls.Add(oNCapRetLine)

            Next

            ' Links the attachment control to this record, so later attachment changes apply to
            ' it.
            atcAttachments.SetLinkedObject(argRecord)


        End With
    End Sub

    ''' <summary>
    ''' With a record selected, its attachments are reattached and the record is updated in the
    ''' collection; otherwise only a message is shown. In both cases the form returns to View and
    ''' the entity is saved.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not trvItems.SelectedNode Is Nothing AndAlso Not trvItems.SelectedNode.Tag Is Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is CapitalReturnRecord Then
            Dim oSelectedCapitalReturn As CapitalReturnRecord = CType(trvItems.SelectedNode.Tag, CapitalReturnRecord)
            atcAttachments.AttachItems(oSelectedCapitalReturn)
            GlobalValues.CurrentEntity.CapitalReturnCollection.Update(oSelectedCapitalReturn)
        Else
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Mode = FormMode.View

        Controller.SaveCurrentEntity(False)


    End Sub


#End Region

    ''' <summary>
    ''' Opens the foreign exchange form without blocking; each click creates a new instance.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim oForm As New FrmForeignExchange
        oForm.Show()
    End Sub

End Class
