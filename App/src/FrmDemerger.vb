' Records demergers of a financial asset. The user picks a standard financial asset class and a
' block held in it, then describes the new asset. The form splits each parcel of that block into a
' new asset parcel and posts a journal transaction that moves part of the parcel's cost base. The
' Mode property switches the controls between View and Add. In View, the tree lists stored
' DemergerRecord objects, and each node's Tag drives display, reversal and attachment saving.
' Every field change calls CheckFormFilled, which validates and rebuilds preview rows;
' btnProcess_Click repeats that arithmetic to post, and btnRemove_Click undoes it from the saved
' inner lines.
Option Strict On
Option Explicit On

Public Class FrmDemerger

    ''' <summary>
    ''' Fills the selection lists, sets View mode and draws the tree of stored demergers. Index 0 of
    ''' each asset combo holds a placeholder, and the rest of the form reads SelectedIndex = 0 as
    ''' "nothing chosen".
    ''' </summary>
    Private Sub FrmDemerger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aryExchangeList As ArrayList
        Dim selAssetClass As AssetClass
        Dim selExchange As Exchange

        Utilities.CascadeHelp(Me, "Demergers.htm")

        'Get todays date and display it in the readonly control
        lblNumUnits.Text = "Number of Units as at " & Date.Today.ToString("d", GlobalValues.CurrentEntity.CultureInfo)

        ' Setting Mode to View only toggles controls; unlike Add, it does not clear the fields.
        Mode = FormMode.View
        cmbAssetClass.Items.Clear()
        ' Both class combos get the same placeholder and then the same classes in the same order.
        ' cmbAssetClass_SelectedIndexChanged depends on this when it copies one combo's index into
        ' the other.
        cmbAssetClass.Items.Add("-- Select --")
        cmbNewAssetClass.Items.Add("-- Select --")

        For Each selAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            ' Only defined classes of the standard financial type are offered, because the
            ' demerger code casts the blocks' assets to FinancialStandard.
            If selAssetClass.AssetClassType = AssetClassType.StandardFinancial Then
                If selAssetClass.Undefined = False Then
                    cmbAssetClass.Items.Add(selAssetClass)
                    cmbNewAssetClass.Items.Add(selAssetClass)
                End If
            End If
        Next
        cmbAssetClass.SelectedIndex = 0
        cmbNewAssetClass.SelectedIndex = 0

        'Populate familiar names
        cmbAsset.Items.Clear()
        ' The asset list stays empty until a class is picked; cmbAssetClass_SelectedIndexChanged
        ' fills it.
        cmbAsset.Items.Add("-- Select --")
        cmbAsset.SelectedIndex = 0

        'Populate cmb with exchanges
        cmbExchange.Items.Clear()
        ' "None" at index 0 is the only non-Exchange item; btnProcess_Click tests TypeOf Exchange
        ' to tell it apart and then stores an empty exchange ID.
        cmbExchange.Items.Add("None")
        ' The collection is copied into an ArrayList so it can be sorted without reordering the
        ' entity's own collection. Sort uses the default comparer, so the Exchange items are
        ' ordered by their own comparison.
        aryExchangeList = New ArrayList(GlobalValues.CurrentEntity.ExchangeCollection.Items)
        aryExchangeList.Sort()
        For Each selExchange In aryExchangeList
            cmbExchange.Items.Add(selExchange)
        Next
        cmbExchange.SelectedIndex = 0

        ' Populate the demerger processed items
        DrawTree()
    End Sub

    ''' <summary>
    ''' Backing field for Mode; it is assigned only after the controls have been switched.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' Switches the buttons and input areas between entering a new demerger (Add) and browsing
    ''' stored ones (View). Any other FormMode value changes no controls but is still stored.
    ''' </summary>
    Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            Select Case Value
                Case FormMode.Add
                    btnProcess.Visible = True
                    btnCancel.Visible = True

                    btnRemove.Visible = False
                    btnAddNew.Visible = False

                    ' In Add mode the tree is disabled so a node selection cannot refill the
                    ' fields during entry.
                    grpMain1.Enabled = True
                    grpMain2.Enabled = True
                    PnlMain1.Enabled = True
                    atcAttachments.Enabled = True

                    trvItems.Enabled = False

                    ' Clearing last resets the combos, which fires their change handlers, so Add
                    ' always starts from empty inputs and an empty preview panel.
                    ClearAllFields()
                Case FormMode.View
                    btnProcess.Visible = False
                    btnCancel.Visible = False

                    btnRemove.Visible = True
                    btnAddNew.Visible = True

                    ' In View only grpMain1 stays enabled; the detail area and attachments are
                    ' locked until a record is selected in the tree.
                    grpMain1.Enabled = True
                    grpMain2.Enabled = False
                    PnlMain1.Enabled = False
                    atcAttachments.Enabled = False

                    trvItems.Enabled = True

            End Select
            enuMode = Value
        End Set
    End Property

#Region "Populate Items"
    ''' <summary>
    ''' Rebuilds the tree from the entity's DemergerCollection. Each child node's Tag holds its
    ''' DemergerRecord, which trvItems_AfterSelect, btnRemove_Click and btnSve_Click read back. The
    ''' parent node has no Tag.
    ''' </summary>
    Private Sub DrawTree()
        '- Create a branch "Demergers" and populate it with the demerger transactions processed.
        Dim ndeParent, ndeChild As TreeNode
        Dim objDemerger As DemergerRecord

        trvItems.Nodes.Clear()
        ndeParent = New TreeNode("Demergers")

        For Each objDemerger In GlobalValues.CurrentEntity.DemergerCollection.Items
            ' The label shows the record ID, the new asset code and the event date in its default
            ' string form.
            ndeChild = New TreeNode(objDemerger.ID & " " & objDemerger.NewAssetCode & " on " & objDemerger.DateOfEvent)
            ndeChild.Tag = objDemerger
            ndeParent.Nodes.Add(ndeChild)
        Next
        trvItems.Nodes.Add(ndeParent)
        ' The parent is expanded so every record is visible without a click.
        ndeParent.Expand()
    End Sub

    ''' <summary>
    ''' Validates the inputs and, when they are complete, rebuilds the preview rows in pnlDetails
    ''' for each parcel of the chosen block. It returns False and empties the panel if anything is
    ''' missing. With blnShowError it also lists the missing fields in a message box. Only
    ''' btnProcess_Click passes True; the change handlers call it silently.
    ''' </summary>
    Private Function CheckFormFilled(Optional ByVal blnShowError As Boolean = False) As Boolean
        Dim strSageAudit As String

        'Check that all fields have been filled in
        If cmbAssetClass.SelectedIndex = 0 OrElse cmbAsset.SelectedIndex = 0 OrElse cmbNewAssetClass.SelectedIndex = 0 _
            OrElse txtCode.Text = vbNullString OrElse txtName.Text = vbNullString OrElse txtShortName.Text = vbNullString _
            OrElse txtUnitsReceived.Text = "0.000000" OrElse dteDemerger.DateValue = Date.MinValue OrElse txtVDEP.Text = "0.000000" Then
            'User has not completed entering all details
            'Display error if instructed and reset var.
            If blnShowError Then
                ' The message is built only from the fields that fail the same tests as the
                ' combined condition above, so every listed item matches a failing check.
                strSageAudit = "The following fields have not been entered/selected:" & vbNewLine & vbNewLine
                If cmbAssetClass.SelectedIndex = 0 Then
                    strSageAudit &= " - Current Asset Class" & vbNewLine
                End If
                If cmbAsset.SelectedIndex = 0 Then
                    strSageAudit &= " - Current Asset" & vbNewLine
                End If
                If cmbNewAssetClass.SelectedIndex = 0 Then
                    strSageAudit &= " - New Asset Class" & vbNewLine
                End If
                If txtCode.Text = vbNullString Then
                    strSageAudit &= " - New Asset Code" & vbNewLine
                End If
                If txtName.Text = vbNullString Then
                    strSageAudit &= " - New Asset Name" & vbNewLine
                End If
                If txtShortName.Text = vbNullString Then
                    strSageAudit &= " - New Asset Short Name" & vbNewLine
                End If
                If txtUnitsReceived.Text = "0.000000" Then
                    strSageAudit &= " - Units Received" & vbNewLine
                End If
                If dteDemerger.DateValue = Date.MinValue Then
                    strSageAudit &= " - Date of Demerger" & vbNewLine
                End If
                If txtVDEP.Text = "0.000000" Then
                    strSageAudit &= " - VDEP" & vbNewLine
                End If

                strSageAudit &= vbNewLine & "Please enter these details and try again."
                MessageBox.Show(strSageAudit, "Demerger Details", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' On failure the preview rows are removed so no stale figures stay on screen.
            pnlDetails.Controls.Clear()
            Return False
        Else
            Dim selAssetClass As AssetClass
            Dim selFinancialBlock As FinancialBlock
            Dim selFinancialStandard As FinancialStandard
            'Create as many controls as there are assets
            pnlDetails.Controls.Clear()
            ' The rows show each parcel's units on the demerger date.
            lblNumUnits.Text = "Number of Units as at " & dteDemerger.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            ' The blocks are fetched for the chosen class as held on the demerger date, and only
            ' the block whose code matches the selected asset is expanded into rows.
            selAssetClass = DirectCast(cmbAssetClass.SelectedItem, AssetClass)

            Dim lngXPos As Integer = 0
            Dim lngYPos As Integer = 0

            ' The block list is fetched again on each call, so the preview follows the current
            ' holdings and cost bases rather than any cached figures.
            For Each selFinancialBlock In FinancialAssetHelper.BlocksInClass(selAssetClass.Number, dteDemerger.DateValue, Nothing)
                If selFinancialBlock.Code = DirectCast(cmbAsset.SelectedItem, FinancialBlock).Code Then
                    For Each selFinancialStandard In selFinancialBlock.Assets
                        Dim cntControl As DemergerLine
                        cntControl = New DemergerLine
                        cntControl.Location = New Point(lngXPos, lngYPos)
                        cntControl.lblOrigCode.Text = selFinancialStandard.Code
                        cntControl.lblOrigShortName.Text = selFinancialStandard.ToString
                        ' The default indexer takes a date and returns the units held on that
                        ' date; every figure in a row uses the demerger date.
                        cntControl.txtOrigUnits.Text = selFinancialStandard(dteDemerger.DateValue).ToString
                        cntControl.txtOrigCurrentCost.DecimalValue = selFinancialStandard.CostBasePerUnit
                        ' Units left on the original parcel after removing the VDEP share.
                        ' Example: 1,000 units at VDEP 25 leaves 1,000 − 250 = 750.
                        Dim OldUnits As Decimal = selFinancialStandard(dteDemerger.DateValue) - (selFinancialStandard(dteDemerger.DateValue) * (CDec(txtVDEP.Text) / 100))
                        Dim OldTotalCost As Decimal = OldUnits * selFinancialStandard.CostBasePerUnit
                        ' Cost after demerger per unit: with a cost base of 2.00, 750 × 2.00 =
                        ' 1,500 over 1,000 units gives 1.50. The original parcel keeps all 1,000
                        ' units; only its cost base per unit falls.
                        cntControl.txtCostAfterDemerger.DecimalValue = OldTotalCost / selFinancialStandard(dteDemerger.DateValue)
                        cntControl.lblNewCode.Text = txtCode.Text
                        ' This parcel's share of the block's units on the date. Example: 1,000 of
                        ' 4,000 gives 0.25, so 2,000 units received gives 500 new units. Both
                        ' divisions here throw if the parcel or the block holds no units on that
                        ' date.
                        Dim UnitRatio As Decimal = selFinancialStandard(dteDemerger.DateValue) / selFinancialBlock(dteDemerger.DateValue)
                        cntControl.txtNewUnits.Text = (UnitRatio * CDec(txtUnitsReceived.Text)).ToString
                        Dim NewUnits As Decimal = selFinancialStandard(dteDemerger.DateValue) * (CDec(txtVDEP.Text) / 100)
                        Dim NewCost As Decimal = NewUnits * selFinancialStandard.CostBasePerUnit
                        ' New cost per unit: the VDEP share of units (250) × 2.00 = 500 of cost,
                        ' spread over 500 new units, gives 1.00. The division reads back the new
                        ' units from the row's text.
                        cntControl.txtNewCost.DecimalValue = NewCost / CDec(cntControl.txtNewUnits.Text)
                        pnlDetails.Controls.Add(cntControl)
                        ' Each row sits 29 pixels below the previous one, starting at the panel's
                        ' top-left corner.
                        lngYPos += 29
                    Next
                End If
            Next
        End If

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Refills the asset list with the blocks of the chosen class that hold units on the demerger
    ''' date, or on today's date while no demerger date is set. It then defaults the new asset class
    ''' to the same class.
    ''' </summary>
    Private Sub cmbAssetClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAssetClass.SelectedIndexChanged
        Dim selAssetClass As AssetClass
        Dim datGather As DateTime = Today
        Dim selBlocks As FinancialBlock

        If dteDemerger.DateValue <> Date.MinValue Then
            datGather = dteDemerger.DateValue
        End If

        ' The list is reset even when the placeholder is chosen, so an asset from a previously
        ' chosen class can never stay selected.
        cmbAsset.Items.Clear()
        cmbAsset.Items.Add("-- Select --")

        If cmbAssetClass.SelectedIndex <> 0 Then
            selAssetClass = DirectCast(cmbAssetClass.SelectedItem, AssetClass)
            'highlight this combo in the cmbmain2
            For Each selBlocks In FinancialAssetHelper.BlocksInClass(selAssetClass.Number, datGather, Nothing)
                ' Blocks are gathered at the demerger date when one is set, and listed only if
                ' they hold units on that date.
                If selBlocks(datGather) > 0 Then
                    cmbAsset.Items.Add(selBlocks)
                End If
            Next
            ' Copying the index works only because both class combos hold the same items in the
            ' same order; the user can still pick a different new class afterwards.
            cmbNewAssetClass.SelectedIndex = cmbAssetClass.SelectedIndex
        End If

        ' After the Clear the index is -1, so this assignment changes it and fires
        ' cmbAsset_SelectedIndexChanged, which re-runs the check as well.
        cmbAsset.SelectedIndex = 0
        CheckFormFilled()
    End Sub

#Region "Event Handlers for Checking Form Filled"
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Typing a code also overwrites the short name. That assignment fires
    ''' txtShortName_TextChanged, so the check runs again before the call below.
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        'Update Shortname automatically with text entered in code
        txtShortName.Text = txtCode.Text
        CheckFormFilled()
    End Sub

    Private Sub dteDemerger_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dteDemerger.KeyPress
        'Change in date may prompt for different values to choose from
        CheckFormFilled()
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        CheckFormFilled()
    End Sub

    Private Sub txtShortName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShortName.TextChanged
        CheckFormFilled()
    End Sub

    Private Sub txtUnitsReceived_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnitsReceived.TextChanged
        CheckFormFilled()
    End Sub

    Private Sub txtVDEP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVDEP.TextChanged
        CheckFormFilled()
    End Sub

    Private Sub cmbAsset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAsset.SelectedIndexChanged
        CheckFormFilled()
    End Sub
#End Region

    ''' <summary>
    ''' Posts the demerger. For every parcel of the chosen block it creates a new FinancialStandard
    ''' parcel with its own account and revaluation, and posts a journal moving the VDEP share of
    ''' cost from the old account to the new one. It lowers the old parcel's cost base and gathers
    ''' everything into one DemergerRecord with an inner line per parcel. Nothing is posted unless
    ''' the inputs are complete, the user confirms, and the date falls inside the entity's current
    ''' period.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        'User has selected to record the demerger. Get details and ask
        Dim selAssetClass As AssetClass
        Dim selBlocks As FinancialBlock
        Dim selAssets As FinancialStandard
        Dim NewUnitRatio As Decimal
        Dim NewCostPerUnit As Decimal
        Dim newAsset As FinancialStandard
        Dim addedAsset As FinancialStandard
        Dim newAccount As Account
        Dim strAccountNumber As String
        Dim TotalCost As Decimal
        Dim newTransaction As Transaction
        Dim newLineItemCredit As LineItem
        Dim newLineItemDebit As LineItem
        Dim blnProcess As Boolean
        Dim strConfirmationText As String
        Dim strAuditTrail As String
        Dim saveDemerger As New DemergerRecord
        ' Stays False if no parcel of the chosen block is found; in that case nothing is saved and
        ' the form remains in Add mode.
        blnProcess = False
        strAuditTrail = "The following transactions have been processed:" & vbNewLine & vbNewLine


        ' The confirmation text is assembled from the current selections before validation runs,
        ' and it is shown only if CheckFormFilled(True) passes.
        strConfirmationText = "You have selected to record a demerger with the following details" & vbNewLine
        strConfirmationText &= "From: " & cmbAsset.SelectedItem.ToString & vbNewLine
        strConfirmationText &= "To: " & txtCode.Text & vbNewLine
        strConfirmationText &= "The value of " & txtCode.Text & " as a percentage of " & cmbAsset.SelectedItem.ToString _
                        & " before demerger, is: " & txtVDEP.Text & "." & vbNewLine
        If cmbExchange.SelectedItem.ToString = "None" Then
            strConfirmationText &= txtCode.Text & " is not listed on a stock exchange." & vbNewLine & vbNewLine
        Else
            strConfirmationText &= txtCode.Text & " will be recorded as being listed on the " _
                        & cmbExchange.SelectedItem.ToString & vbNewLine & vbNewLine
        End If

        strConfirmationText &= "Do you wish to proceed?"

        If CheckFormFilled(True) Then
            If MessageBox.Show(strConfirmationText, "Demerger Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'Process
                If dteDemerger.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso dteDemerger.DateValue <= GlobalValues.CurrentEntity.EndOfPeriod Then
                    selAssetClass = DirectCast(cmbAssetClass.SelectedItem, AssetClass)
                    ' Parcels are visited block by block for the original class on the demerger
                    ' date. Only the block whose code matches the selected asset is acted on, but
                    ' Gather is still called on every block.
                    For Each selBlocks In FinancialAssetHelper.BlocksInClass(selAssetClass.Number, dteDemerger.DateValue, Nothing)
                        For Each selAssets In selBlocks.Assets
                            'If Chosen Financial Block <> demerging financial block then ignore. Call ONLY for Values of demerging financial block.
                            If selBlocks.Code = DirectCast(cmbAsset.SelectedItem, FinancialBlock).Code Then
                                'Value of demerging asset as a proportion of the demerged asset
                                NewCostPerUnit = selAssets(dteDemerger.DateValue) * selAssets.CostBasePerUnit * (CDec(txtVDEP.Text) / 100)
                                ' The new parcel belongs to the chosen new class. It inherits the
                                ' old parcel's purchase date, so its units and revaluation are
                                ' recorded at that date rather than at the demerger date.
                                newAsset = New FinancialStandard(DirectCast(cmbNewAssetClass.SelectedItem, AssetClass).Number, True)
                                newAsset.Code = txtCode.Text
                                newAsset.Name = txtName.Text
                                newAsset.ShortName = txtShortName.Text
                                newAsset.PurchaseDate = selAssets.PurchaseDate
                                ' Each parcel gets a share of the units received, in proportion to
                                ' its units against the whole block, both on the demerger date (a
                                ' parcel's units then can differ from those bought, e.g. after a
                                ' sale, bonus or split). Example:
                                ' a 1,000-unit parcel in a 4,000-unit block with 2,000 units
                                ' received gets 500. If the block holds no units on that date,
                                ' this Decimal division throws.
                                NewUnitRatio = selAssets(dteDemerger.DateValue) / selBlocks(dteDemerger.DateValue)
                                ' Units are set through the date indexer at the purchase date and
                                ' then copied as the units purchased, so both figures agree.
                                newAsset(newAsset.PurchaseDate) = NewUnitRatio * CDec(txtUnitsReceived.Text)
                                newAsset.NumberOfUnitsPurchased = newAsset(newAsset.PurchaseDate)
                                ' NewUnitRatio is reused here for the VDEP share of units.
                                ' Example: 1,000 × 25 / 100 = 250, and at a cost base of 2.00 that
                                ' moves 500 of cost; spread over the 500 new units this gives 1.00
                                ' per unit.
                                NewUnitRatio = selAssets(dteDemerger.DateValue) * (CDec(txtVDEP.Text) / 100)
                                NewCostPerUnit = NewUnitRatio * selAssets.CostBasePerUnit
                                newAsset.CostBasePerUnit = NewCostPerUnit / newAsset(newAsset.PurchaseDate)
                                If TypeOf (cmbExchange.SelectedItem) Is Exchange Then   'if not "None"
                                    newAsset.ExchangeID = DirectCast(cmbExchange.SelectedItem, Exchange).ID
                                    newAsset.Listed = True
                                Else
                                    newAsset.ExchangeID = ""
                                    newAsset.Listed = False
                                End If
                                'Small tweak required to Add command for FinancialStandard Assets to ensure that the 
                                'asset is given an ownership table even though Manage Units is not dimensioned. This
                                'is to ensure that the entity always has an ownership table available for the demerged 
                                'entity to prevent further issues in the future.
                                newAsset.OwnershipTable = selAssets.OwnershipTable
                                ' Further work uses the object returned by Add, since its ID is
                                ' needed for the revaluation, the account number and the inner
                                ' line.
                                addedAsset = DirectCast(GlobalValues.CurrentEntity.AssetCollection.Add(newAsset), FinancialStandard)
                                addedAsset.RevaluationCollection.AssetID = addedAsset.ID
                                ' An opening revaluation at the purchase date records the new
                                ' parcel's starting value at its cost base per unit.
                                addedAsset.RevaluationCollection.AddRevaluation(New Revaluation(addedAsset.PurchaseDate, addedAsset, addedAsset.CostBasePerUnit, Nothing))
                                ' The account number is the new class's GL account number, then "
                                ' - ", then the new asset ID. The account's parent is the class's
                                ' own GL account.
                                strAccountNumber = GlobalValues.CurrentEntity.AssetClassCollection. _
                                                    GetByTypeNumber(DirectCast(cmbNewAssetClass.SelectedItem, AssetClass).Number). _
                                                    GLAccountNumber & " - " & addedAsset.ID
                                newAccount = New Account(strAccountNumber, _
                                        "", addedAsset.ToString, AccountType.Asset, False, Nothing, addedAsset, Nothing, _
                                        GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection. _
                                        GetByTypeNumber(DirectCast(Me.cmbNewAssetClass.SelectedItem, AssetClass).Number).GLAccountNumber), _
                                        True, False)
                                addedAsset.AccountNumber = strAccountNumber
                                GlobalValues.CurrentEntity.AccountCollection.Add(newAccount)

                                'Calculate new cost per unit of demerging asset
                                NewCostPerUnit = selAssets(dteDemerger.DateValue) * selAssets.CostBasePerUnit * (CDec(txtVDEP.Text) / 100)
                                newLineItemCredit = New LineItem(selAssets.AccountNumber, _
                                                                    NewCostPerUnit, LineItemType.Credit, Nothing, "", "", False, False)
                                newLineItemDebit = New LineItem(newAsset.AccountNumber, _
                                                                NewCostPerUnit, LineItemType.Debit, Nothing, "", "", False, False)
                                newTransaction = New Transaction()
                                newTransaction.AddLineItem(newLineItemCredit)
                                newTransaction.AddLineItem(newLineItemDebit)
                                newTransaction.DateMarked = dteDemerger.DateValue
                                newTransaction.DateCreated = Date.Today.Date
                                newTransaction.Type = TransactionType.GeneralJournal
                                ' The journal type is stored as the enum member's name string, not
                                ' its numeric value.
                                newTransaction.PaymentReceiptJournalType = [Enum].GetName(GetType(JournalType), JournalType.Purchase)
                                newTransaction.AdditionalInfoType = AdditionalInfoType.Demerger
                                ' The transaction is processed before its ID is stored in the
                                ' inner line, which btnRemove_Click later uses to reverse it.
                                newTransaction.Process()

                                'Prepare the demerger record collection object
                                saveDemerger.AssetClassNumber = DirectCast(cmbAssetClass.SelectedItem, AssetClass).Number
                                saveDemerger.AssetCode = selAssets.Code
                                saveDemerger.NewAssetAssetClassNumber = DirectCast(cmbNewAssetClass.SelectedItem, AssetClass).Number
                                saveDemerger.NewAssetCode = txtCode.Text
                                'ExchangeID
                                If TypeOf (cmbExchange.SelectedItem) Is Exchange Then   'if not "None"
                                    saveDemerger.NewAssetExchangeID = DirectCast(cmbExchange.SelectedItem, Exchange).ID
                                Else ' If None is selected from the dropdown
                                    saveDemerger.NewAssetExchangeID = ""
                                End If
                                saveDemerger.NewAssetName = txtName.Text
                                saveDemerger.NewAssetShortName = txtShortName.Text
                                saveDemerger.NumberOfUnits = CDec(txtUnitsReceived.Text)
                                saveDemerger.DateOfEvent = dteDemerger.DateValue
                                saveDemerger.VDEP = CDec(txtVDEP.Text)

                                '--- Inner lines are also to be added to the primary DemergerRecord object
                                Dim saveInnerLine As DemergerRecordInnerLine
                                saveInnerLine = New DemergerRecordInnerLine
                                saveInnerLine.TransactionID = newTransaction.ID
                                saveInnerLine.FromAssetID = selAssets.ID
                                ' The original cost base is captured before it is lowered below,
                                ' so a reversal can restore it exactly.
                                saveInnerLine.FromCostBasePerUnit = selAssets.CostBasePerUnit
                                saveInnerLine.FromNumberOfUnits = selAssets(dteDemerger.DateValue)
                                saveInnerLine.FromAssetCode = selAssets.Code
                                saveInnerLine.FromAssetDisplay = selAssets.ToString
                                saveInnerLine.ToCostBasePerUnit = newAsset.CostBasePerUnit
                                saveInnerLine.ToNumberOfUnits = newAsset(newAsset.PurchaseDate)
                                saveInnerLine.NewAssetID = addedAsset.ID
                                saveInnerLine.ToAssetCode = txtCode.Text
                                ' TotalCost here holds the units left after the VDEP share (750 in
                                ' the example), not a cost. Times 2.00 and divided by 1,000 units
                                ' it gives a cost after demerger of 1.50, the same figure as in
                                ' the preview row.
                                TotalCost = selAssets(dteDemerger.DateValue) - (selAssets(dteDemerger.DateValue) * (CDec(txtVDEP.Text) / 100))
                                NewCostPerUnit = TotalCost * selAssets.CostBasePerUnit
                                saveInnerLine.CostAfterDemerger = NewCostPerUnit / selAssets(dteDemerger.DateValue)
                                saveDemerger.InnerLines.Add(saveInnerLine)

                                ' The original parcel keeps its unit count; only its cost base per unit
                                ' drops to the remaining share.
                                selAssets.CostBasePerUnit = saveInnerLine.CostAfterDemerger

                                ' Each processed parcel adds the new asset's name and its two line
                                ' items to the summary shown at the end.
                                strAuditTrail &= newAsset.ToString & ":" & vbNewLine
                                For Each newLineItem As LineItem In newTransaction.LineItems.Items
                                    strAuditTrail &= newLineItem.ToString & vbNewLine
                                Next
                                strAuditTrail &= vbNewLine

                                blnProcess = True
                            End If
                        Next
                        ' Called for every block in the class after its parcels are visited, with
                        ' the demerger date.
                        selBlocks.Gather(dteDemerger.DateValue)
                    Next

                    'If processed any transactions then attach and save changes
                    If blnProcess Then
                        ' Attachments are attached to the record before it joins the collection,
                        ' then the tree is redrawn so the new record appears.
                        atcAttachments.AttachItems(saveDemerger)
                        GlobalValues.CurrentEntity.DemergerCollection.Add(saveDemerger)

                        MessageBox.Show(strAuditTrail, "Transactions Processed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        DrawTree() ' update treeview

                        ' Returning to View re-enables the tree; Mode does not clear the fields in
                        ' this case.
                        Me.Mode = FormMode.View

                    End If
                Else
                    MessageBox.Show("Please enter a date within the current financial year and try again.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a stored demerger. It fills the inputs from the record's header fields and then
    ''' replaces the preview with the stored inner lines, so the figures shown are the ones saved at
    ''' posting time rather than recomputed. Nodes with no Tag or another Tag type just clear the
    ''' fields.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        Dim objDemerger As DemergerRecord
        Dim selAssetClass As AssetClass
        Dim selItem As Object
        Dim selExchange As Exchange

        If Not trvItems.SelectedNode.Tag Is Nothing Then
            If TypeOf (trvItems.SelectedNode.Tag) Is DemergerRecord Then
                'User has clicked on a demerger record, hence fill in details
                'Clear all controls and pnlDetails
                Me.Mode = FormMode.View
                ' These two are re-enabled after View mode disabled them, so the stored rows and
                ' their attachments can be seen.
                pnlDetails.Enabled = True
                atcAttachments.Enabled = True

                ClearAllFields()

                objDemerger = DirectCast(trvItems.SelectedNode.Tag, DemergerRecord)
                ' The date is set first, so the class below lists the blocks held on that date.
                dteDemerger.DateValue = objDemerger.DateOfEvent
                'Get all details available and fill in
                For Each selAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    If selAssetClass.Number = objDemerger.AssetClassNumber Then
                        cmbAssetClass.SelectedItem = selAssetClass
                    End If
                Next

                For Each selAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    If selAssetClass.Number = objDemerger.NewAssetAssetClassNumber Then
                        cmbNewAssetClass.SelectedItem = selAssetClass
                    End If
                Next

                ' Matches cmbAsset items against the original asset's code, ignoring case. The list was
                ' just refilled from the original class with blocks holding units on the demerger
                ' date.
                For Each selItem In cmbAsset.Items
                    If TypeOf (selItem) Is FinancialBlock AndAlso DirectCast(selItem, FinancialBlock).Code.ToUpper.Equals(objDemerger.AssetCode.ToUpper) Then
                        ' The selectedasset in the add form is the original asset of the DemergerRecord
                        cmbAsset.SelectedItem = selItem
                    End If
                Next

                ' When the stored exchange ID matches no exchange, the combo stays on "None" as
                ' set by ClearAllFields.
                For Each selExchange In GlobalValues.CurrentEntity.ExchangeCollection.Items
                    If selExchange.ID = objDemerger.NewAssetExchangeID Then
                        cmbExchange.SelectedItem = selExchange
                    End If
                Next

                ' Each of these assignments fires a handler that calls CheckFormFilled. Once all
                ' fields are filled, that rebuilds rows from the current holdings, whose cost
                ' bases may already have been lowered by this demerger.
                txtCode.Text = objDemerger.NewAssetCode
                txtName.Text = objDemerger.NewAssetName
                txtShortName.Text = objDemerger.NewAssetShortName
                txtUnitsReceived.Text = objDemerger.NumberOfUnits.ToString
                txtVDEP.Text = objDemerger.VDEP.ToString

                ' Clearing here discards any rows built by those handlers, so only the saved inner
                ' lines are shown.
                pnlDetails.Controls.Clear()
                'Create as many controls as there are assets
                Dim lngXPos As Integer = 0
                Dim lngYPos As Integer = 0

                For Each saveInnerLine As DemergerRecordInnerLine In objDemerger.InnerLines
                    Dim cntControl As DemergerLine
                    cntControl = New DemergerLine
                    cntControl.Location = New Point(lngXPos, lngYPos)
                    cntControl.lblOrigCode.Text = saveInnerLine.FromAssetCode
                    cntControl.lblOrigShortName.Text = saveInnerLine.FromAssetDisplay
                    cntControl.txtOrigUnits.Text = saveInnerLine.FromNumberOfUnits.ToString
                    cntControl.txtOrigCurrentCost.DecimalValue = saveInnerLine.FromCostBasePerUnit
                    cntControl.txtCostAfterDemerger.DecimalValue = saveInnerLine.CostAfterDemerger
                    cntControl.lblNewCode.Text = saveInnerLine.ToAssetCode
                    cntControl.txtNewUnits.Text = saveInnerLine.ToNumberOfUnits.ToString
                    cntControl.txtNewCost.DecimalValue = saveInnerLine.ToCostBasePerUnit
                    pnlDetails.Controls.Add(cntControl)
                    lngYPos += 29

                Next
                ' Links the attachment control to this record so its attachments are listed;
                ' btnSve_Click saves changes to them.
                atcAttachments.SetLinkedObject(DirectCast(objDemerger, ManageInvestObjectBase))

            Else
                ClearAllFields()
            End If

        Else
            ClearAllFields()
        End If
    End Sub

    ''' <summary>
    ''' Resets every input. Changing the combo indexes fires their handlers, and cmbAssetClass's
    ''' handler rebuilds cmbAsset with only the placeholder, so the order of these resets has no
    ''' lasting effect on the asset list.
    ''' </summary>
    Private Sub ClearAllFields()
        cmbAsset.SelectedIndex = 0
        cmbAssetClass.SelectedIndex = 0
        cmbExchange.SelectedIndex = 0
        cmbNewAssetClass.SelectedIndex = 0
        txtCode.Text = ""
        txtName.Text = ""
        txtShortName.Text = ""
        txtUnitsReceived.Text = ""
        ' Date.MinValue is the "no date" value that CheckFormFilled and
        ' cmbAssetClass_SelectedIndexChanged test for.
        dteDemerger.DateValue = Date.MinValue
        txtVDEP.Text = ""
        pnlDetails.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Reverses the selected demerger in four passes over the inner lines. It reverses each
    ''' journal, removes each new asset, restores each original cost base, and then removes the
    ''' record. Objects no longer found by ID are skipped rather than causing an error.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        'Reverse demerger
        Dim transReversal As Transaction
        Dim strQuestion As String
        Dim assetReversal As FinancialStandard

        If trvItems.SelectedNode IsNot Nothing Then
            If TypeOf (trvItems.SelectedNode.Tag) Is DemergerRecord Then
                strQuestion = "Are you sure you wish to reverse this demerger?"
                If MessageBox.Show(strQuestion, "Reverse Demerger", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objDemerger As DemergerRecord
                    objDemerger = DirectCast(trvItems.SelectedNode.Tag, DemergerRecord)
                    For Each saveInnerLine As DemergerRecordInnerLine In objDemerger.InnerLines
                        'Reversal of transaction
                        transReversal = DirectCast(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(saveInnerLine.TransactionID), Transaction)
                        ' The journals are reversed before the new assets they debit are removed
                        ' from the collection.
                        If transReversal IsNot Nothing Then transReversal.Reverse(True)

                    Next
                    For Each saveInnerLine As DemergerRecordInnerLine In objDemerger.InnerLines
                        assetReversal = DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(saveInnerLine.NewAssetID), FinancialStandard)
                        If assetReversal IsNot Nothing Then GlobalValues.CurrentEntity.AssetCollection.Remove(assetReversal)
                    Next
                    'Reversal of cost per unit
                    For Each saveInnerLine As DemergerRecordInnerLine In objDemerger.InnerLines
                        Dim selAsset As FinancialStandard
                        selAsset = DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(saveInnerLine.FromAssetID), FinancialStandard)
                        If selAsset IsNot Nothing Then
                            ' Restores the cost base captured at posting time, undoing the change
                            ' made in btnProcess_Click.
                            selAsset.CostBasePerUnit = saveInnerLine.FromCostBasePerUnit
                        End If
                    Next
                    'Remove demerger record
                    For Each objCheckMatch As DemergerRecord In GlobalValues.CurrentEntity.DemergerCollection.Items
                        If objCheckMatch.Equals(objDemerger) Then
                            GlobalValues.CurrentEntity.DemergerCollection.Remove(objDemerger)
                            Exit For
                        End If
                    Next

                    DrawTree()
                    ClearAllFields()
                    Me.Mode = FormMode.View
                End If

            Else
                MessageBox.Show("Please select a valid demerger to reverse and try again.", "Please Select Demerger", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Please select a demerger to reverse and try again.", "Please Select Demerger", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Switching to Add clears all fields and unlocks the entry controls.
    ''' </summary>
    Private Sub btnAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Me.Mode = FormMode.Add
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ClearAllFields()
        'Go back to view mode
        Me.Mode = FormMode.View
    End Sub

    ''' <summary>
    ''' Saves the entity. When a demerger is selected, its attachments are first attached and the
    ''' record updated in its collection; otherwise only the confirmation message is shown. The form
    ''' returns to View and the entity is saved in both cases.
    ''' </summary>
    Private Sub btnSve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSve.Click
        'Save any changes made in attachments and save the object. 

        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing _
                AndAlso TypeOf (trvItems.SelectedNode.Tag) Is DemergerRecord Then
            ' only attach to a demerger record
            Dim objDemerger As DemergerRecord
            objDemerger = DirectCast(trvItems.SelectedNode.Tag, DemergerRecord)
            atcAttachments.AttachItems(objDemerger)
            GlobalValues.CurrentEntity.DemergerCollection.Update(objDemerger)
        Else
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.Mode = FormMode.View
        Controller.SaveCurrentEntity(False)
    End Sub
End Class
