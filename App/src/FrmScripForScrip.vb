' Records and reverses scrip-for-scrip rollovers of financial assets. A tree lists the stored
' rollover records, and beside it are the entry fields and a panel of preview lines, one per
' parcel. Changes to the old code, event date, ratio, unit count, ratio radio, new class or new
' code each rerun FillLines, which rebuilds one ScripForScripLine for each parcel still held on
' the event date. Adding turns those lines into new assets and asset accounts, a general journal
' moving cost from the old accounts to the new ones, and a ScripForScripRecord whose inner lines
' keep both asset IDs. Removing reads those inner lines back to restore the old holdings, delete
' the created assets and optionally reverse the journal. The Mode property switches between View,
' where tree selection drives what is shown, and Add, where the tree is locked while a rollover is
' entered.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Public Class FrmScripForScrip

    ''' <summary>
    ''' Backing field for Mode; only the Mode setter writes it, after it has switched the controls.
    ''' </summary>
    Private enuMode As FormMode

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub FrmScripForScrip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "ScripforScrip.htm")

        DrawTree()

        Mode = FormMode.View

        cboAssetClass.Items.Clear()
        cboNewAssetClass.Items.Clear()
        ' Index 0 of each combo is a plain string placeholder; the rest of the form reads
        ' SelectedIndex 0 as nothing chosen and casts only later items to AssetClass or Exchange.
        cboAssetClass.Items.Add("-- Select --")
        cboNewAssetClass.Items.Add("-- Select --")

        Dim assetClassItem As AssetClass
        Dim exchangeItem As Exchange

        ' Both class lists use the same financial, defined filter as DrawTree, so the old and new
        ' class can only be financial classes.
        For Each assetClassItem In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If assetClassItem.IsFinancial AndAlso Not assetClassItem.Undefined Then
                cboAssetClass.Items.Add(assetClassItem)
                cboNewAssetClass.Items.Add(assetClassItem)
            End If
        Next

        cboAssetCode.Items.Clear()
        cboAssetCode.Items.Add("-- Select --")

        ' Setting the index raises cboAssetClass_SelectedIndexChanged, which leaves cboAssetCode
        ' holding only its placeholder because index 0 is chosen.
        cboAssetClass.SelectedIndex = 0
        cboNewAssetClass.SelectedIndex = 0

        cboExchange.Items.Clear()
        cboExchange.Items.Add("-- Select --")

        Dim arlExchanges As ArrayList
        ' New ArrayList copies the collection's items, so Sort orders only the combo list and not
        ' the entity's collection; the order comes from Exchange's own comparison.
        arlExchanges = New ArrayList(GlobalValues.CurrentEntity.ExchangeCollection.Items)
        arlExchanges.Sort()

        For Each exchangeItem In arlExchanges
            cboExchange.Items.Add(exchangeItem)
        Next

    End Sub

    Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            Select Case Value
                ' Add hides the browse buttons and shows only Add and Cancel, so the only ways out
                ' of entry are committing or cancelling.
                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False

                    ' The tree is locked because trvItems_AfterSelect forces View and loads the
                    ' selected record into the same fields.
                    trvItems.Enabled = False

                    Utilities.ClearControls(grpMain)
                    grpMain.Enabled = True
                    pnlAssetDetails.Enabled = True
                    pnlNewAssetDetails.Enabled = True
                    atcAttachments.Enabled = True
                    pnlLines.Enabled = True

                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True

                    trvItems.Enabled = True

                    ' grpMain stays enabled while its panels are disabled, so a selected record's
                    ' values stay visible but cannot be edited; trvItems_AfterSelect re-enables
                    ' only atcAttachments for record nodes.
                    grpMain.Enabled = True
                    pnlAssetDetails.Enabled = False
                    pnlNewAssetDetails.Enabled = False
                    atcAttachments.Enabled = False
                    pnlLines.Enabled = False

            End Select

            ' Stored only after all controls have been switched.
            enuMode = Value
        End Set


    End Property

    ''' <summary>
    ''' Builds class, code and record nodes. Only record nodes get a Tag, which AfterSelect,
    ''' SaveChanges and btnRemove_Click rely on to tell records apart. Codes come from FinancialBlocks(Today),
    ''' so a record whose new code is not among today's codes is not listed.
    ''' </summary>
    Private Sub DrawTree()

        trvItems.Nodes.Clear()

        Dim trnAllAssets As New TreeNode("All Financial Assets")

        Dim assetClassItem As AssetClass
        Dim assetCode As FinancialBlock
        Dim recordItem As ScripForScripRecord

        ' Same filter as the Load combos, so every class offered for entry gets a branch here.
        For Each assetClassItem In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If Not assetClassItem.Undefined AndAlso assetClassItem.IsFinancial Then
                Dim trnClass As New TreeNode(assetClassItem.Name)
                ' Each code node is added even when no record matches it, so the tree lists
                ' today's codes of each class whether or not a rollover exists for them.
                For Each assetCode In assetClassItem.FinancialBlocks(Today)
                    Dim trnCode As New TreeNode(assetCode.Code)
                    For Each recordItem In GlobalValues.CurrentEntity.ScripForScripCollection.Items
                        ' Matching pairs the record's old AssetClassNumber with the block's
                        ' ClassNumber and the record's NewAssetCode with the block's Code, so a
                        ' record sits under the old class branch, beside the code it rolled into.
                        If (recordItem.AssetClassNumber.Equals(assetCode.ClassNumber)) AndAlso _
                           (recordItem.NewAssetCode.Equals(assetCode.Code)) Then
                            Dim trnItem As New TreeNode(recordItem.ToString)
                            trnItem.Tag = recordItem
                            trnCode.Nodes.Add(trnItem)
                        End If
                    Next
                    trnClass.Nodes.Add(trnCode)
                Next
                trnAllAssets.Nodes.Add(trnClass)
            End If
        Next

        trvItems.Nodes.Add(trnAllAssets)

        ' Only the root is expanded; class and code branches start collapsed.
        trnAllAssets.Expand()

    End Sub

    ''' <summary>
    ''' Offers each distinct code among the class's assets that hold units today; Contains skips
    ''' repeats when several parcels share a code. The cast to FinancialStandard expects every asset
    ''' of a financial class to be of that type.
    ''' </summary>
    Private Sub cboAssetClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssetClass.SelectedIndexChanged
        Dim assetItem As Asset
        Dim financialAsset As FinancialStandard
        cboAssetCode.Items.Clear()
        cboAssetCode.Items.Add("--Select--")

        ' With the placeholder chosen, no codes are listed and the selected item is never cast to
        ' AssetClass.
        If cboAssetClass.SelectedIndex <> 0 Then
            For Each assetItem In GlobalValues.CurrentEntity.AssetCollection.Items
                If assetItem.AssetClassNumber.Equals(CType(cboAssetClass.SelectedItem, AssetClass).Number) Then
                    financialAsset = CType(assetItem, FinancialStandard)
                    ' Holdings are tested against Today here, while FillLines tests them against
                    ' the event date, so a listed code can still give no lines for another event
                    ' date.
                    If (financialAsset.NumberOfUnitsOwned(Today) > 0) AndAlso Not cboAssetCode.Items.Contains(financialAsset.Code) Then
                        cboAssetCode.Items.Add(financialAsset.Code)
                    End If
                End If
            Next
        End If
        ' After the Clear the index is -1, so setting 0 raises cboAssetCode_SelectedIndexChanged
        ' and FillLines empties the line panel.
        cboAssetCode.SelectedIndex = 0
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Mode = FormMode.Add
        Utilities.ClearControls(grpMain)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Back in View the tree is unlocked, and the fields are cleared so no half-entered values
        ' remain.
        Mode = FormMode.View
        Utilities.ClearControls(grpMain)
    End Sub

    ''' <summary>
    ''' Commits a rollover in three stages: validate and confirm; then, for each preview line,
    ''' create the new asset and its account, add a journal pair and zero the old holding; finally
    ''' process the journal and store the record. The per-parcel figures come only from the lines
    ''' FillLines put in pnlLines.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        'Check to ensure that all the required items are entered correctly
        If ValidateInformation() Then

            Dim decFromNumberOfUnits As Decimal
            Dim decToNumberOfUnits As Decimal
            Dim line As ScripForScripLine
            ' These totals are used only in the confirmation text. Example: lines of 600 and 400
            ' old units at ratio 2 show 1000 units rolling over to 500.
            For Each line In pnlLines.Controls
                decFromNumberOfUnits += line.FromNumberOfUnits
                decToNumberOfUnits += line.ToNumberOfUnits
            Next

            'Prevent Erroneous entries to be made
            Dim strConfirmation As New Text.StringBuilder()
            strConfirmation.Append("Are you sure you wish to add a Scrip for Scrip Rollover with the following information?" + vbNewLine + vbNewLine)
            strConfirmation.Append("Rolling over from: " + vbNewLine)
            strConfirmation.Append(decFromNumberOfUnits.ToString + " units of " + cboAssetCode.SelectedItem.ToString + " in Asset Class: " + cboAssetClass.SelectedItem.ToString + vbNewLine + vbNewLine)
            strConfirmation.Append("Rolling over to: " + vbNewLine)
            strConfirmation.Append(decToNumberOfUnits.ToString + " units of " + txtNewCode.Text + vbNewLine + vbNewLine)
            strConfirmation.Append("Date of Event: " + dclDateOfEvent.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + vbNewLine)
            strConfirmation.Append("Proceed?")
            ' Declining leaves the form in Add mode with every field intact.
            If MessageBox.Show(strConfirmation.ToString, "Proceed?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            'Prepare the record to be persisted
            Dim newRecord As New ScripForScripRecord()
            newRecord.AssetClassNumber = CType(cboAssetClass.SelectedItem, AssetClass).Number
            newRecord.AssetCode = cboAssetCode.SelectedItem.ToString
            newRecord.DateOfEvent = dclDateOfEvent.DateValue
            newRecord.NewAssetAssetClassNumber = CType(cboNewAssetClass.SelectedItem, AssetClass).Number
            newRecord.NewAssetCode = txtNewCode.Text.Trim
            ' Starts empty, so a placeholder or other non-Exchange selection stores an empty
            ' exchange ID.
            newRecord.NewAssetExchangeID = ""
            If TypeOf cboExchange.SelectedItem Is Exchange Then
                newRecord.NewAssetExchangeID = CType(cboExchange.SelectedItem, Exchange).ID
            End If
            newRecord.NewAssetName = txtNewName.Text.Trim
            newRecord.NewAssetShortName = txtNewShortName.Text.Trim
            ' Unit count and ratio are both stored, whichever radio is checked, together with the
            ' two flags, so ShowScripForScripRecord can restore both fields.
            newRecord.NumberOfUnits = CDec(dtxNumberOfUnits.Text)
            newRecord.NumberOfUnitsSelected = radNumberOfUnits.Checked
            newRecord.RatioSelected = radRatio.Checked
            newRecord.Ratio = CDec(dtxRatio.Text)
            ' Attachments are attached before the record joins the collection.
            atcAttachments.AttachItems(newRecord)

            'Create a General Journal to record the changed Accounting Balances
            Dim newTransaction As New Transaction()
            ' DateCreated is today, while DateMarked is the event date, so the journal falls on
            ' the rollover date.
            newTransaction.DateCreated = Today
            newTransaction.DateMarked = dclDateOfEvent.DateValue
            newTransaction.Memo = "Scrip for Scrip rollover from " + cboAssetCode.SelectedItem.ToString + " to " + txtNewCode.Text + " on " & dclDateOfEvent.DateValue
            newTransaction.PaymentReceiptJournalType = "Neither"
            newTransaction.Type = TransactionType.GeneralJournal
            newTransaction.AdditionalInfoType = AdditionalInfoType.ScripForScrip

            ' Each line's Tag holds the old asset that FillLines put there, so it is read back as
            ' the parcel being rolled over.
            For Each line In pnlLines.Controls

                'Create a new asset and generate a new code
                Dim fsOriginalAsset As FinancialStandard = line.Tag
                Dim fsNewAsset As FinancialStandard
                ' CreateNewAsset builds the replacement from the line and the original asset; the
                ' name and short name typed on the form are then applied to it.
                fsNewAsset = line.CreateNewAsset(fsOriginalAsset)
                fsNewAsset.Name = txtNewName.Text.Trim
                fsNewAsset.ShortName = txtNewShortName.Text.Trim

                Dim fsAddedAsset As FinancialStandard
                ' The instance returned by Add is the one given a revaluation, an account and an
                ' inner-line ID below.
                fsAddedAsset = GlobalValues.CurrentEntity.AssetCollection.Add(fsNewAsset)

                ' The revaluation collection is tied to the new ID before the first revaluation is
                ' added, giving a starting value at the purchase date and cost per unit.
                fsAddedAsset.RevaluationCollection.AssetID = fsAddedAsset.ID
                fsAddedAsset.RevaluationCollection.AddRevaluation(New Revaluation(fsAddedAsset.PurchaseDate, fsAddedAsset, fsAddedAsset.CostPerUnit, Nothing))

                'Add new Account
                Dim strAccountNumber As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(fsAddedAsset.AssetClassNumber).GLAccountNumber + " - " + fsAddedAsset.ID
                ' The account number is the class's GL account number, " - " and the asset ID, so
                ' GL account 1200 and asset ID 57 give "1200 - 57". The class's GL account is
                ' passed as the parent.
                Dim actAsset As New Account(strAccountNumber, "", fsAddedAsset.ToString, AccountType.Asset, False, Nothing, fsAddedAsset, Nothing, GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(fsAddedAsset.AssetClassNumber).GLAccountNumber), True, False)
                ' The debit line below reads the account number from the asset, so it must be set
                ' here.
                fsAddedAsset.AccountNumber = strAccountNumber
                GlobalValues.CurrentEntity.AccountCollection.Add(actAsset)

                'Add Transaction Entries
                Dim decAmount As Decimal = fsAddedAsset.CostBasePerUnit * fsAddedAsset.NumberOfUnitsPurchased
                ' The same amount is credited to the old asset's account and debited to the new
                ' one, so each parcel adds a balanced pair. The amount is the new asset's cost
                ' base per unit times its units purchased.
                newTransaction.LineItems.Add(New LineItem(fsOriginalAsset.AccountNumber, decAmount, LineItemType.Credit, Nothing, "", "", False, False))
                newTransaction.LineItems.Add(New LineItem(fsAddedAsset.AccountNumber, decAmount, LineItemType.Debit, Nothing, "", "", False, False))

                'Fill the Ratio of Adjustments for Old Asset at the time of rollover, to provide a zero value for that period
                'Note that this effectively removes the asset.
                fsOriginalAsset.NumberOfUnitsOwned(dclDateOfEvent.DateValue) = 0

                'Save to InnerLines
                'Create
                Dim scripForScripRecordLineItem As New ScripForScripRecordInnerLine(line.FromAssetID, line.FromAssetDisplay, line.FromDateOfPurchase, line.FromNumberOfUnits, line.FromCostBasePerUnit, line.ToAssetDisplay, line.ToAssetCode, line.ToDateOfPurchase, line.ToNumberOfUnits, line.ToCostBasePerUnit, line.RatioOfSwap, fsAddedAsset.ID)

                'Add
                newRecord.InnerLines.Add(scripForScripRecordLineItem)

            Next

            'Process the General Journal
            If newTransaction.Process Then
                ' Every asset, account and holding change above is made before Process runs; only
                ' the journal's posting depends on its result.
                MessageBox.Show("The following transaction has been posted as part of this Scrip for Scrip rollover: " + vbNewLine + vbNewLine + newTransaction.FullDisplayString(), "General Journal Processed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("A General Journal to transfer amounts from the old assets' accounts to the new accounts could not be processed." + vbNewLine + vbNewLine + "Please create and process this transaction manually.", "Processing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            'Add the ScripForScripToEntity and link with the General Journal
            newRecord.TransactionID = newTransaction.ID
            ' The record keeps the transaction ID whether or not Process succeeded, and
            ' btnRemove_Click uses that ID to find the journal to reverse.
            GlobalValues.CurrentEntity.ScripForScripCollection.Add(newRecord)

            ' Cleared only after a completed add, as the other corporate-action forms do; when
            ' validation fails or the confirmation is declined the entries stay in Add mode.
            Utilities.ClearControls(grpMain)
            ' Redrawing shows the new record under its old class and new code, provided that code
            ' is among today's blocks.
            Mode = FormMode.View
            DrawTree()

        End If

    End Sub

    ''' <summary>
    ''' Any selection forces View. Class, code and root nodes carry no Tag, so they clear the fields
    ''' instead of loading a record.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        Mode = FormMode.View
        If Not trvItems.SelectedNode.Tag Is Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is ScripForScripRecord Then
            ' Setting View has just disabled attachments; they are re-enabled for a record so its
            ' attachments can be edited and stored by SaveChanges.
            atcAttachments.Enabled = True
            ShowScripForScripRecord(CType(trvItems.SelectedNode.Tag, ScripForScripRecord))
        Else
            Utilities.ClearControls(grpMain)
        End If

    End Sub

    ''' <summary>
    ''' Assigning the combos, date, radios and text boxes below raises their change handlers,
    ''' several of which rerun FillLines against live holdings. The stored inner lines are therefore
    ''' loaded last, replacing whatever those handlers put in pnlLines.
    ''' </summary>
    Private Sub ShowScripForScripRecord(ByVal argRecord As ScripForScripRecord)

        Dim record As ScripForScripRecord = argRecord

        'AssetClass
        Dim objAssetClass As Object
        ' The old class is selected first because its change handler refills cboAssetCode, and the
        ' code search below runs on that refilled list.
        For Each objAssetClass In cboAssetClass.Items
            If TypeOf objAssetClass Is AssetClass AndAlso CType(objAssetClass, AssetClass).Number.Equals(argRecord.AssetClassNumber) Then
                cboAssetClass.SelectedItem = objAssetClass
            End If
        Next

        'Asset Code
        Dim strAssetCode As String
        ' Every item is a string (the placeholder plus codes), which fits the String loop
        ' variable. A code not held today is missing from the list, so the combo stays on its
        ' placeholder.
        For Each strAssetCode In cboAssetCode.Items
            If strAssetCode.Equals(argRecord.AssetCode) Then
                cboAssetCode.SelectedItem = strAssetCode
            End If
        Next

        'Date of Event
        dclDateOfEvent.DateValue = record.DateOfEvent

        'Ratio Selected
        radRatio.Checked = record.RatioSelected

        'Ratio
        dtxRatio.Text = record.Ratio.ToString

        'Number Of Units Selected
        radNumberOfUnits.Checked = record.NumberOfUnitsSelected

        'Number Of Units
        dtxNumberOfUnits.Text = record.NumberOfUnits.ToString

        'New Asset Class for Scrip Rollover
        Dim objNewAssetClass As Object
        For Each objNewAssetClass In cboNewAssetClass.Items
            If TypeOf objNewAssetClass Is AssetClass AndAlso CType(objNewAssetClass, AssetClass).Number.Equals(argRecord.NewAssetAssetClassNumber) Then
                cboNewAssetClass.SelectedItem = objNewAssetClass
            End If
        Next

        'New asset Exchange
        Dim objExchange As Object
        ' Exchanges are matched by ID, the value btnAdd_Click stores; an empty stored ID matches
        ' none.
        For Each objExchange In cboExchange.Items
            If TypeOf objExchange Is Exchange AndAlso CType(objExchange, Exchange).ID.Equals(record.NewAssetExchangeID) Then
                cboExchange.SelectedItem = objExchange
            End If
        Next

        'New Asset Code
        txtNewCode.Text = record.NewAssetCode

        'New Asset Name
        txtNewName.Text = record.NewAssetName

        'New Asset Short Name
        txtNewShortName.Text = record.NewAssetShortName

        atcAttachments.SetLinkedObject(CType(argRecord, ManageInvestObjectBase))

        'Add the Lines
        pnlLines.Controls.Clear()


        Dim blnFirstLine As Boolean = False
        Dim line As ScripForScripLine
        Dim iline As ScripForScripRecordInnerLine

        For Each iline In argRecord.InnerLines
            ' Each stored inner line rebuilds a row for the new class. Its Tag holds the inner
            ' line, not the asset that FillLines stores.
            line = New ScripForScripLine(iline, record.NewAssetAssetClassNumber)
            line.UpdateLine()
            ' Rows stack by the current count, 24 pixels apart: the first at 0, the second at 24.
            line.Location = New Point(0, pnlLines.Controls.Count * 24)
            line.Tag = iline
            pnlLines.Controls.Add(line)
        Next

        atcAttachments.SetLinkedObject(CType(argRecord, ManageInvestObjectBase))

        record = Nothing
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
    End Sub

    ''' <summary>
    ''' Checks only the old class, the old code and the event date, and stops at the first failure.
    ''' The date must be set and lie within the entity's current period, with both ends allowed.
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        If cboAssetClass.SelectedIndex = 0 Then
            MessageBox.Show("Please select an Asset Class.", "No Asset Class Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' DroppedDown opens the list to point at the missing choice.
            cboAssetClass.DroppedDown = True
            Return False
        End If

        If cboAssetCode.SelectedIndex = 0 Then
            MessageBox.Show("Please select an Asset Code.", "No Asset Code Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboAssetCode.DroppedDown = True
            Return False
        End If

        If (dclDateOfEvent.DateValue = Date.MinValue) OrElse _
           (dclDateOfEvent.DateValue < GlobalValues.CurrentEntity.StartOfPeriod) OrElse _
           (dclDateOfEvent.DateValue > GlobalValues.CurrentEntity.EndOfPeriod) Then
            MessageBox.Show("Please enter a valid date, that is between the Start Date (" + GlobalValues.CurrentEntity.StartOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + ") and End date (" + GlobalValues.CurrentEntity.EndOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + ") of the current accounting period for this Entity.", "Date Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' With a record node selected, it attaches the current attachment edits to that record,
    ''' updates it in the collection and saves without a message. Otherwise it only saves the entity
    ''' and confirms. Either way the form returns to View.
    ''' </summary>
    Private Sub SaveChanges()

        If Not (trvItems.SelectedNode Is Nothing) AndAlso Not (trvItems.SelectedNode.Tag Is Nothing) AndAlso TypeOf trvItems.SelectedNode.Tag Is ScripForScripRecord Then
            Dim selectedRecord As ScripForScripRecord = CType(trvItems.SelectedNode.Tag, ScripForScripRecord)

            atcAttachments.AttachItems(selectedRecord)

            GlobalValues.CurrentEntity.ScripForScripCollection.Update(selectedRecord)

            Controller.SaveCurrentEntity(False)
        Else
            'Persist Changes To Entity File
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Change Mode
        Mode = FormMode.View

    End Sub

    Private Sub cboAssetCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssetCode.SelectedIndexChanged
        ' The code, date, ratio, unit count, ratio radio, new code and new class handlers all
        ' route here, so the preview follows those inputs.
        FillLines()
    End Sub

    Private Sub dclDateOfEvent_DateChanged(ByVal dteDateValue As Date) Handles dclDateOfEvent.DateChanged
        FillLines()
    End Sub

    Private Sub dtxNumberOfUnitsReceived_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FillLines()
    End Sub

    Private Sub dtxNumberOfUnitsReceived_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        FillLines()
    End Sub

    ''' <summary>
    ''' Rebuilds the preview: one ScripForScripLine per asset of the old class and code that holds
    ''' units on the event date, with the new asset's units and cost base derived from one swap
    ''' ratio.
    ''' </summary>
    Private Sub FillLines()

        pnlLines.Controls.Clear()

        'Triply Encapsulated IF

        If radNumberOfUnits.Checked AndAlso (CDec(dtxNumberOfUnits.Text) = 0) Then
        ElseIf radRatio.Checked AndAlso (CDec(dtxRatio.Text) = 0) Then
        Else
            ' Reached only when the chosen mode has a non-zero value, because the empty branches
            ' above skip everything when units or ratio is chosen but zero. This keeps the
            ' units-mode divisor from being zero.
            If (cboAssetClass.SelectedIndex <> 0) AndAlso _
               (dclDateOfEvent.DateValue <> Date.MinValue) AndAlso _
               ((CDec(dtxRatio.Text) <> 0) OrElse (CDec(dtxNumberOfUnits.Text) <> 0)) Then
                Dim decTotalUnits As Decimal
                ' The total covers every matching parcel. In units mode it is divided by the units
                ' received, giving one ratio shared by all lines.
                If (cboAssetCode.SelectedIndex <> 0) Then

                    'Find all assets with the asset class and the asset code
                    Dim assetOld As Asset
                    For Each assetOld In GlobalValues.CurrentEntity.AssetCollection.Items
                        If assetOld.AssetClassNumber.Equals(CType(cboAssetClass.SelectedItem, AssetClass).Number) AndAlso _
                                CType(assetOld, FinancialStandard).Code.Equals(cboAssetCode.SelectedItem) AndAlso _
                                CType(assetOld, FinancialStandard).NumberOfUnitsOwned(dclDateOfEvent.DateValue) > 0 Then

                            'Total the number of units
                            decTotalUnits += CType(assetOld, FinancialStandard).NumberOfUnitsOwned(dclDateOfEvent.DateValue)

                        End If

                    Next

                End If

                ' Lines are built only once the new class and new code are also set; until then
                ' the panel stays empty.
                If (cboAssetClass.SelectedIndex <> 0) AndAlso _
                   (cboNewAssetClass.SelectedIndex <> 0) AndAlso _
                   (dclDateOfEvent.DateValue <> Date.MinValue) AndAlso _
                   ((CDec(dtxRatio.Text) <> 0) OrElse (CDec(dtxNumberOfUnits.Text) <> 0)) AndAlso _
                   (txtNewCode.Text.Trim.Length > 0) Then

                    If (cboAssetCode.SelectedIndex <> 0) Then

                        'Find all assets with the asset class and the asset code
                        Dim assetItem As Asset
                        ' Same filter as the totalling loop, so any asset reaching the divisions
                        ' below has added to decTotalUnits and the units-mode ratio is not zero.
                        For Each assetItem In GlobalValues.CurrentEntity.AssetCollection.Items
                            If assetItem.AssetClassNumber.Equals(CType(cboAssetClass.SelectedItem, AssetClass).Number) AndAlso _
                                                    CType(assetItem, FinancialStandard).Code.Equals(cboAssetCode.SelectedItem) AndAlso _
                                                    CType(assetItem, FinancialStandard).NumberOfUnitsOwned(dclDateOfEvent.DateValue) > 0 Then
                                Dim financialAsset As FinancialStandard
                                financialAsset = CType(assetItem, FinancialStandard)
                                'Do the swap

                                'We need to update the line item
                                Dim scripForScripLineItem As New ScripForScripLine

                                'From all the fields.
                                scripForScripLineItem.FromAssetID = financialAsset.ID
                                scripForScripLineItem.FromAssetDisplay = financialAsset.ToString
                                scripForScripLineItem.FromDateOfPurchase = financialAsset.PurchaseDate
                                scripForScripLineItem.FromNumberOfUnits = financialAsset.NumberOfUnitsOwned(dclDateOfEvent.DateValue)
                                scripForScripLineItem.FromCostBasePerUnit = financialAsset.CostBasePerUnit

                                'Ratio of Swap
                                Dim decRatioOfSwap As Decimal
                                ' The ratio is old units per new unit. In units mode, parcels of
                                ' 600 and 400 with 500 received give 1000 / 500 = 2. A 600-unit
                                ' parcel at cost base 3.00 then becomes 600 / 2 = 300 new units at
                                ' 3.00 × 2 = 6.00, keeping its 1,800 total. The new purchase date
                                ' copies the old one.
                                If radRatio.Checked Then
                                    'Ratio of Swap Selected, Take Ratio
                                    decRatioOfSwap = CDec(dtxRatio.Text)
                                Else
                                    'Number of Units Selected, Calculate Ratio
                                    decRatioOfSwap = decTotalUnits / CDec(dtxNumberOfUnits.Text)
                                End If

                                'To all the fields
                                scripForScripLineItem.ToAssetClassNumber = CType(cboNewAssetClass.SelectedItem, AssetClass).Number

                                'Set Ratio of Swap
                                scripForScripLineItem.RatioOfSwap = decRatioOfSwap

                                'Set AssetCode
                                scripForScripLineItem.ToAssetCode = txtNewCode.Text

                                'Set Name
                                scripForScripLineItem.ToAssetName = txtNewName.Text

                                'Set Shortname
                                scripForScripLineItem.ToAssetShortName = txtNewShortName.Text

                                'Cost Base Per unit is the cost of the old assets' costbaseperunit * ratio of swap
                                scripForScripLineItem.ToCostBasePerUnit = financialAsset.CostBasePerUnit * decRatioOfSwap

                                'PurchaseDate
                                scripForScripLineItem.ToDateOfPurchase = financialAsset.PurchaseDate

                                'Number of Units
                                scripForScripLineItem.ToNumberOfUnits = CType(assetItem, FinancialStandard).NumberOfUnitsOwned(dclDateOfEvent.DateValue) / decRatioOfSwap

                                'Update the values
                                scripForScripLineItem.UpdateLine()

                                'Add the Location for the controls
                                scripForScripLineItem.Location() = New Point(0, pnlLines.Controls.Count * 24)

                                'Add the Tag to track the old asset
                                scripForScripLineItem.Tag = CType(assetItem, FinancialBase)

                                'Alternate Line Color
                                If (pnlLines.Controls.Count Mod 2) = 0 Then
                                    ' The count is read before the Add below, so the first, third
                                    ' and later odd rows get ControlLight.
                                    scripForScripLineItem.BackColor = SystemColors.ControlLight
                                End If

                                'Add the line item to the screen
                                pnlLines.Controls.Add(scripForScripLineItem)

                            End If
                        Next

                    End If

                End If

            End If
        End If

    End Sub

    Private Sub dtxNumberOfUnits_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxNumberOfUnits.TextChanged
        FillLines()
    End Sub

    Private Sub dtxRatio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxRatio.TextChanged
        FillLines()
    End Sub

    ''' <summary>
    ''' The ratio box is enabled only while its radio is checked, and the lines are rebuilt because
    ''' the mode decides how decRatioOfSwap is derived.
    ''' </summary>
    Private Sub radRatio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radRatio.CheckedChanged
        If radRatio.Checked Then
            dtxRatio.Enabled = True
        Else
            dtxRatio.Enabled = False
        End If
        FillLines()
    End Sub

    ''' <summary>
    ''' Toggles only the unit count box.
    ''' </summary>
    Private Sub radNumberOfUnits_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radNumberOfUnits.CheckedChanged
        If radNumberOfUnits.Checked Then
            dtxNumberOfUnits.Enabled = True
        Else
            dtxNumberOfUnits.Enabled = False
        End If
    End Sub

    Private Sub txtNewCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewCode.TextChanged
        FillLines()
    End Sub

    Private Sub cboNewAssetClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewAssetClass.SelectedIndexChanged
        FillLines()
    End Sub

    ''' <summary>
    ''' Every inner line's old and new assets are checked before anything changes, so nothing is
    ''' reversed unless all pass or the user accepts missing ones. Then the journal is handled, the
    ''' old holdings are restored and the created assets are removed.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        If (trvItems.SelectedNode Is Nothing) OrElse _
        (trvItems.SelectedNode.Tag Is Nothing) OrElse _
        Not (TypeOf trvItems.SelectedNode.Tag Is ScripForScripRecord) Then
            MessageBox.Show("Please select a Scrip for Scrip Rollover.", "None Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Perform the Validation
        Dim innerLine As ScripForScripRecordInnerLine
        For Each innerLine In CType(trvItems.SelectedNode.Tag, ScripForScripRecord).InnerLines

            Dim oldAsset As FinancialBase = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(innerLine.FromAssetID)
            If oldAsset IsNot Nothing Then
                ' A non-empty result is treated as a chronology violation and stops the removal.
                ' The class and date come from the form fields, which ShowScripForScripRecord
                ' filled when the node was selected.
                Dim strValidation As String = FinancialAssetActivity.ValidationString(oldAsset.ID, oldAsset.ToString(), CType(cboAssetClass.SelectedItem, AssetClass).Number, dclDateOfEvent.DateValue, "Scrip for scrip rollover reversal")
                If strValidation.Trim.Length > 0 Then
                    MessageBox.Show(strValidation, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                ' A missing asset only warns; continuing lets the loop further down skip it and
                ' report it in the results.
                If MessageBox.Show(innerLine.FromAssetID + " could not be found and may have been deleted." + vbNewLine + vbNewLine + "Continue with reversal?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            Dim newAsset As FinancialBase = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(innerLine.NewAssetID)
            If newAsset IsNot Nothing Then
                Dim strValidation As String = FinancialAssetActivity.ValidationString(newAsset.ID, newAsset.ToString(), CType(cboAssetClass.SelectedItem, AssetClass).Number, dclDateOfEvent.DateValue, "Scrip for scrip rollover reversal")
                If strValidation.Trim.Length > 0 Then
                    MessageBox.Show(strValidation, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                If MessageBox.Show(innerLine.NewAssetID + " could not be found and may have been deleted." + vbNewLine + vbNewLine + "Continue with reversal?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        Next


        'Ask Confirmation
        Dim scriptToRemove As ScripForScripRecord = CType(trvItems.SelectedNode.Tag, ScripForScripRecord)
        Dim strConfirmation As New StringBuilder()
        strConfirmation.Append("Removal of a Scrip for Scrip Rollover will affect all of the Assets which were subject to this event." + vbNewLine + vbNewLine)
        strConfirmation.Append("The removal will reverse the effects of the original event.  Removal is permanent." + vbNewLine)
        strConfirmation.Append("The transaction created to record the accounting effects of the rollover will be reversed." + vbNewLine + vbNewLine)
        strConfirmation.Append("Are you sure you would like to permanently remove the Scrip for Scrip Rollover recorded from " + scriptToRemove.AssetCode + " to " + scriptToRemove.NewAssetCode + " on the " + scriptToRemove.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + " and reverse its effects?" + vbNewLine + vbNewLine)
        Dim strResults As New StringBuilder()
        strResults.Append("Results of removal:" + vbNewLine + vbNewLine)

        ' Everything below runs only on Yes.
        If MessageBox.Show(strConfirmation.ToString(), "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            'Reverse the Transaction

            Dim rolloverTransaction As Transaction = GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(scriptToRemove.TransactionID)
            ' There are three journal cases: not found, already reversed elsewhere, or reversed
            ' now if the user agrees. The asset steps further down run in every case, including
            ' when the user declines or Reverse fails.
            If rolloverTransaction Is Nothing Then
                MessageBox.Show("The transaction (ID:" + scriptToRemove.TransactionID + ") created as part of this scrip for scrip rollover could not be found." + vbNewLine + vbNewLine + "Please reverse this transaction manually.", "Transaction not found.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If rolloverTransaction.Reversed Then
                    MessageBox.Show("The transaction (ID:" + scriptToRemove.TransactionID + ") created as part of this scrip for scrip rollover has already been reversed from another source." + vbNewLine + "Automatic Reversal is not neccessary.", "Transaction already reversed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If MessageBox.Show("The transaction (ID:" + scriptToRemove.TransactionID + ") created as part of this scrip for scrip rollover needs to be reversed to process a complete reversal." + vbNewLine + "Would you like this reversal to be performed now?", "Transaction reversal needed.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        If rolloverTransaction.Reverse(True) Then
                            MessageBox.Show("Reversal successful.", "Success.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("Reversal could not be processed." + vbNewLine + vbNewLine + "Please reverse transaction " + scriptToRemove.TransactionID + " manually.", "Failed.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                End If
            End If

            Dim scripForScripRecordInnerLine As ScripForScripRecordInnerLine

            For Each scripForScripRecordInnerLine In scriptToRemove.InnerLines

                'reverse any new assets that have been created
                Dim oldAsset As FinancialStandard = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(scripForScripRecordInnerLine.FromAssetID)
                Dim newAsset As FinancialStandard = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(scripForScripRecordInnerLine.NewAssetID)

                If oldAsset IsNot Nothing Then
                    ' Restores the old holding at ToDateOfPurchase, which FillLines set to the old
                    ' parcel's purchase date, to ToNumberOfUnits times RatioOfSwap: 300 × 2 gives
                    ' back 600.
                    oldAsset.NumberOfUnitsOwned(scripForScripRecordInnerLine.ToDateOfPurchase) = scripForScripRecordInnerLine.ToNumberOfUnits * scripForScripRecordInnerLine.RatioOfSwap
                    strResults.Append(oldAsset.ToString() + " reset.")
                Else
                    strResults.Append(scripForScripRecordInnerLine.FromAssetDisplay + " could not be found, and was not adjusted. It has probably been removed." + vbNewLine)
                End If

                If newAsset IsNot Nothing Then
                    ' The asset created by btnAdd_Click is found by the NewAssetID kept in the
                    ' inner line and is taken out of the collection.
                    GlobalValues.CurrentEntity.AssetCollection.Remove(newAsset)
                    strResults.Append(" " + newAsset.ToString() + " removed." + vbNewLine)
                Else
                    strResults.Append(" " + scripForScripRecordInnerLine.ToAssetDisplay + " could not be found. It has probably been removed already." + vbNewLine)
                End If

            Next

            'remove the scripforscripcollection
            GlobalValues.CurrentEntity.ScripForScripCollection.Remove(scriptToRemove)
            MessageBox.Show("Scrip for Scrip Rollover removal has been processed successfully.")
            ' Results of 500 characters or more are not shown.
            If strResults.ToString.Length < 500 Then
                MessageBox.Show(strResults.ToString, "Results", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Controller.SaveCurrentEntity(False)
            DrawTree()

            ' Selecting the root raises trvItems_AfterSelect, which clears the fields because the
            ' root has no Tag.
            trvItems.SelectedNode = trvItems.Nodes(0)

        End If

    End Sub

End Class
