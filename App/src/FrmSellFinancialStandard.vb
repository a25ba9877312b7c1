''' <summary>
''' Records sales of financial assets from one asset class, set through AssetClassNumber before the
''' form loads, and reverses sales already made. Load fills the combos and the sale tree, then puts
''' the form in View mode. In Add mode the user picks an asset code, date, price, units and costs,
''' and DrawLines builds one SaleDisplayLine per holding of that code; the Update routines keep each
''' line's net price per unit and the bottom totals current. Processing validates, confirms, builds
''' a SaleRecord with one inner line per display line, creates and processes a journal, reduces the
''' units held and saves the entity. Choosing a sale in the tree shows it through ShowSaleRecord,
''' and Reverse restores units and cost base from the panel's lines before removing the record. The
''' shared state is the Mode value, objCurrentSale, and the controls held in pnlLines.
''' </summary>
Public Class FrmSellFinancialStandard

    ''' <summary>
    ''' Backing field for Mode. DrawLines reads it through Mode and builds no lines while the form
    ''' is in View mode.
    ''' </summary>
    Private enuMode As FormMode

#Region " Event Handlers "

    ''' <summary>
    ''' Fills every picker from the current entity, builds the tree and ends in View mode.
    ''' AssetClassNumber must already be set, because the header, the asset codes and the tree are
    ''' all keyed on it.
    ''' </summary>
    Private Sub FrmSellFinancialStandard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "SellingFinancialAssets.htm")

        ' If no asset class matches AssetClassNumber, the title and header keep whatever text they
        ' already had.
        Dim objAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)

        If objAssetClass IsNot Nothing Then
            Me.Text = "Selling " & objAssetClass.Name
            Me.lblHeader.Text = "Selling " & objAssetClass.Name
        End If

        '' Load the available assets
        LoadAssetCodes(False)

        cmbTaxTypeOnCost.Items.Clear()
        ' "None" is a plain string at index 0. Later code tells a real tax from no tax by testing
        ' TypeOf SelectedItem Is ConsumptionTax, not by comparing indexes.
        cmbTaxTypeOnCost.Items.Add("None")
        For Each objConsumptionTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbTaxTypeOnCost.Items.Add(objConsumptionTax)
        Next

        cmbTaxTypeOnCost.SelectedIndex = 0

        cmbBankAccount.Items.Clear()
        Dim objPrimaryAccount As BankAccount
        ' Every account is listed. If more than one is flagged primary, the last one found is
        ' preselected. With none flagged, the first account is used, and the combo stays empty
        ' only when the entity has no accounts.
        For Each objAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If objAccount.IsPrimary Then
                objPrimaryAccount = objAccount
            End If
            cmbBankAccount.Items.Add(objAccount)
        Next

        If objPrimaryAccount IsNot Nothing Then
            cmbBankAccount.SelectedItem = objPrimaryAccount
        Else
            If cmbBankAccount.Items.Count > 0 Then
                cmbBankAccount.SelectedIndex = 0
            End If
        End If

        ' Index 0, "-- None --", means no default rule. DrawLines and
        ' cmbDefaultRule_SelectedIndexChanged both treat index 0 that way.
        cmbDefaultRule.Items.Add("-- None --")
        For Each objCapitalGainRule As CapitalGainRule In GlobalValues.CurrentEntity.CapitalGainRuleCollection.Items
            cmbDefaultRule.Items.Add(objCapitalGainRule)
        Next
        cmbDefaultRule.SelectedIndex = 0

        '' Populate tree
        DrawTree()

        '' Set the form mode, which will handle the available buttons on screen
        Mode = FormMode.View

    End Sub


    ''' <summary>
    ''' Rebuilds the asset code list for this class, with "-- Select --" at index 0. When
    ''' argIncludeSold is False, only codes with units held today appear. When it is True, every
    ''' code in the class appears.
    ''' </summary>
    Public Sub LoadAssetCodes(ByVal argIncludeSold As Boolean)
        '' Load the available assets
        cmbAssetCodes.Items.Clear()
        cmbAssetCodes.Items.Add("-- Select --")

        ' Several assets can share one code, for example separate purchases of the same holding.
        ' The Contains checks keep each code to a single entry.
        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If objAsset.AssetClassNumber.Equals(AssetClassNumber) Then
                Dim objOwnedAsset As FinancialBase = objAsset
                If Not argIncludeSold Then
                    ' The asset's default property, indexed by date, is used here as the number of
                    ' units held on that date.
                    If objOwnedAsset(Today) > 0 AndAlso Not cmbAssetCodes.Items.Contains(objOwnedAsset.Code) Then
                        cmbAssetCodes.Items.Add(objOwnedAsset.Code)
                    End If
                Else
                    If Not cmbAssetCodes.Items.Contains(objOwnedAsset.Code) Then
                        cmbAssetCodes.Items.Add(objOwnedAsset.Code)
                    End If
                End If


            End If
        Next

        ' Setting index 0 raises SelectedIndexChanged, so DrawLines runs and empties the line
        ' panel every time the list is reloaded.
        cmbAssetCodes.SelectedIndex = 0
    End Sub

#End Region

#Region " Control Codes "

    ''' <summary>
    ''' Switching mode shows the matching buttons, enables or disables the entry areas and reloads
    ''' the asset codes. Add clears the entry group and locks the tree so nothing else can be
    ''' selected while a sale is entered.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get

        Set(ByVal Value As FormMode)

            Select Case Value

                Case FormMode.Add
                    btnProcess.Visible = True
                    btnCancel.Visible = True

                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnReverse.Visible = False

                    trvItems.Enabled = False
                    ' Entries are cleared before the group is enabled, so a new sale never starts
                    ' from a previously shown record.
                    Utilities.ClearControls(grpMain)
                    Me.grpMain.Enabled = True
                    Me.grpAssetDetails.Enabled = True
                    pnlSaleDetails.Enabled = True
                    ctrAttachments.Enabled = True
                    lblDefRule.Visible = True
                    cmbDefaultRule.Visible = True
                    chkSupressWarnings.Visible = True

                    ' Only codes with units held today are offered, so a fully sold holding cannot
                    ' be chosen for a new sale.
                    LoadAssetCodes(False)

                Case FormMode.View

                    btnProcess.Visible = False
                    btnCancel.Visible = False

                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnReverse.Visible = True

                    trvItems.Enabled = True

                    Me.grpMain.Enabled = True
                    Me.grpAssetDetails.Enabled = False
                    pnlSaleDetails.Enabled = False
                    ctrAttachments.Enabled = False
                    lblDefRule.Visible = False
                    cmbDefaultRule.Visible = False
                    chkSupressWarnings.Visible = False

                    ' Sold codes are included here so ShowSaleRecord can still select the code of
                    ' a past sale after all its units are gone.
                    LoadAssetCodes(True)
            End Select

            ' The field is set only after the Select block. Handlers raised by LoadAssetCodes
            ' during the switch therefore still see the previous mode.
            enuMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the SaleRecord shown from the tree, or Nothing. It is set only in
    ''' trvItems_AfterSelect, cleared on add, cancel and process, and read by SaveChanges.
    ''' </summary>
    Private objCurrentSale As Object

    ''' <summary>
    ''' Builds a three-level tree: a root for the class, one node per asset code, and one node per
    ''' sale under each code. Only sale nodes carry a Tag.
    ''' </summary>
    Private Sub DrawTree()

        trvItems.Nodes.Clear()

        Dim objParentNode As TreeNode
        Dim objAssetNode As TreeNode

        ' If the class cannot be found, the tree is left empty.
        If Me.AssetClass Is Nothing Then
            Exit Sub
        End If

        objParentNode = New TreeNode("All Sales of " & AssetClass.Name)

        For Each strAssetCode As String In AssetClass.AssetCodes
            objAssetNode = New TreeNode(strAssetCode)
            Dim lstCurrentSales As ArrayList = GlobalValues.CurrentEntity.SaleRecordCollection.GetByAssetClassAndCode(AssetClassNumber, strAssetCode, True)

            For Each objSale As SaleRecord In lstCurrentSales
                Dim objItemNode As New TreeNode(objSale.ToString)
                ' The Tag is what trvItems_AfterSelect, cmdSave_Click and btnReverse_Click test to
                ' tell a sale node from the root or a code node.
                objItemNode.Tag = objSale
                objAssetNode.Nodes.Add(objItemNode)
            Next

            objParentNode.Nodes.Add(objAssetNode)
        Next

        trvItems.Nodes.Add(objParentNode)
        objParentNode.Expand()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches to Add mode, which also clears and unlocks the entry areas, and drops any sale that
    ''' was being shown.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click

        Mode = FormMode.Add
        objCurrentSale = Nothing

        Utilities.ClearControls(Me.grpMain)
    End Sub

    ''' <summary>
    ''' Abandons entry. Nothing has been written to the entity at this point, so clearing the
    ''' controls is enough.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Mode = FormMode.View
        Utilities.ClearControls(Me.grpMain)
        objCurrentSale = Nothing
    End Sub

    ''' <summary>
    ''' Runs the whole sale: validation and confirmation, building the SaleRecord, creating and
    ''' processing the journal, reducing units held, then storing and saving. If the user refuses at
    ''' any prompt before the unit reduction, the method exits and nothing is added or changed.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click

        If Me.ValidateEntry Then

            If Confirm() Then
                Dim objNewSellOperation As New SaleRecord

                ctrAttachments.AttachItems(objNewSellOperation)

                objNewSellOperation.AssetClassNumber = AssetClassNumber
                objNewSellOperation.AssetCode = cmbAssetCodes.SelectedItem.ToString
                objNewSellOperation.CapGainLossNonTaxable = cbxNonTaxableTotal.DecimalValue
                objNewSellOperation.CapGainLossTaxable = cbxTaxableTotal.DecimalValue
                objNewSellOperation.CapitalGainLossTotal = cbxProfitTotal.DecimalValue
                objNewSellOperation.CostOfSaleExTax = ctxCostOfSale.DecimalValue
                objNewSellOperation.SaleDate = dclSaleDate.DateValue
                objNewSellOperation.SalePricePerUnit = cbxSalePrice.DecimalValue

                ' With a tax type chosen, the entered tax is split into a part recoverable as an
                ' input credit (paid) and a part expensed. The tax type's ID is stored so
                ' ShowSaleRecord can reselect it.
                If TypeOf Me.cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
                    Dim objConsumptionTax As ConsumptionTax = CType(Me.cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
                    Dim decTaxAmount As Decimal = ctxTaxAmountOnCost.DecimalValue

                    ' If the entered tax equals the two-decimal rounding of the computed tax, the
                    ' unrounded value is kept. Example: cost 10.33 at 10% gives 1.033, which
                    ' rounds to 1.03. An entry of 1.03 is therefore stored as 1.033.
                    If decTaxAmount = Decimal.Round((ctxCostOfSale.DecimalValue * (objConsumptionTax.Percentage / 100)), 2) Then
                        decTaxAmount = (ctxCostOfSale.DecimalValue * (objConsumptionTax.Percentage / 100))
                    End If

                    objNewSellOperation.TotalTaxOnSale = decTaxAmount
                    ' Example: a tax of 1.033 with a 50% input credit gives 0.5165, which rounds
                    ' to a paid amount of 0.52. The remaining 0.513 is expensed, so paid plus
                    ' expensed always equals the total tax.
                    objNewSellOperation.PaidTaxAmountOnCostOfSale = Decimal.Round(decTaxAmount * (objConsumptionTax.InputCreditPercent / 100), 2)
                    objNewSellOperation.ExpensedTaxAmountOnCostOfSale = decTaxAmount - objNewSellOperation.PaidTaxAmountOnCostOfSale
                    objNewSellOperation.TaxIDOnCostOfSale = objConsumptionTax.ID
                Else
                    ' With no tax type, the whole entered amount is treated as expensed and none
                    ' of it as paid.
                    Dim decTaxPaid As Decimal = ctxTaxAmountOnCost.DecimalValue
                    objNewSellOperation.TotalTaxOnSale = decTaxPaid
                    objNewSellOperation.ExpensedTaxAmountOnCostOfSale = decTaxPaid
                    objNewSellOperation.PaidTaxAmountOnCostOfSale = Decimal.Zero
                    objNewSellOperation.TaxIDOnCostOfSale = ""
                End If

                objNewSellOperation.TotalNumberOfUnitsSold = CType(dtxNumberOfUnitsSold.Text, Decimal)

                objNewSellOperation.BankAccountID = CType(cmbBankAccount.SelectedItem, BankAccount).ID

                ' Each SaleDisplayLine in the panel becomes one inner line. The cost base and
                ' units held before the sale are the values btnReverse_Click later restores. The
                ' back colours keep the manual-edit state that ValidateEntry checks.
                For Each objDisplayLine As SaleDisplayLine In pnlLines.Controls

                    objNewSellOperation.AssetsInvolved.Add(objDisplayLine.Asset)
                    Dim objSaleInnerLine As New SaleRecordInnerLine

                    objSaleInnerLine.AssetID = objDisplayLine.AssetID
                    objSaleInnerLine.AssetLabelText = objDisplayLine.lblAssetDisplay.Text
                    objSaleInnerLine.CostBase = objDisplayLine.CostBase
                    objSaleInnerLine.CostBaseColor = objDisplayLine.cbxCostBase.BackColor
                    objSaleInnerLine.NonTaxableAmountColor = objDisplayLine.cbxNonTaxableTotal.BackColor
                    objSaleInnerLine.NonTaxableProfitLossAmount = objDisplayLine.NonTaxableGainLossAmount
                    objSaleInnerLine.NumberOfUnitsHeldBeforeSale = objDisplayLine.NumberOfUnitsHeldBeforeSale
                    objSaleInnerLine.NumberOfUnitsSold = objDisplayLine.NumberOfUnitsSold
                    objSaleInnerLine.ProfitTotal = objDisplayLine.ProfitTotal
                    objSaleInnerLine.RuleId = objDisplayLine.RuleID
                    objSaleInnerLine.TaxableAmountColor = objDisplayLine.cbxTaxableTotal.BackColor
                    objSaleInnerLine.TaxableProfitLossAmount = objDisplayLine.TaxableGainLossAmount

                    objNewSellOperation.InnerLines.Add(objSaleInnerLine)

                Next

                '' Create the transaction
                Dim objTrans As Transaction = SaleTransactionCreator.CreateJournal(objNewSellOperation)

                ' If a journal was built, it is shown to the user and then processed. If it could
                ' not be built, the user decides whether to record the sale without one.
                If objTrans IsNot Nothing Then
                    Dim sbTrans As New System.Text.StringBuilder

                    sbTrans.Append("The following transaction has been created as part of this sale: " & vbNewLine & vbNewLine)
                    sbTrans.Append(objTrans.FullDisplayString)

                    MessageBox.Show(sbTrans.ToString, "Transaction Created", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' When processing fails, answering No leaves before any asset or collection is
                    ' touched, so the sale is discarded.
                    If objTrans.Process = False Then
                        If MessageBox.Show("The transaction generated for this sale could not be processed." & vbNewLine & vbNewLine & _
                            "Would you like to process the sale and create the transaction manually?", "Transaction Not Generated.", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If

                    ' The transaction ID is kept even when processing failed and the user chose to
                    ' continue.
                    objNewSellOperation.TransactionID = objTrans.ID
                Else
                    If MessageBox.Show("The transaction for this sale could not be generated automatically." & vbNewLine & vbNewLine & _
                                    "Would you like to process the sale and create the transaction manually?", "Transaction Not Generated.", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    objNewSellOperation.TransactionID = ""
                End If

                ' change the status of the asset
                For Each objInnerLine As SaleRecordInnerLine In objNewSellOperation.InnerLines
                    ' Units are taken off at the sale date through the date-indexed default
                    ' property. Example: 100 held on that date with 40 sold on this line leaves
                    ' 60.
                    Dim objAsset As FinancialBase = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(objInnerLine.AssetID)
                    objAsset(objNewSellOperation.SaleDate) -= objInnerLine.NumberOfUnitsSold
                Next

                'Save Attachment To object 
                ctrAttachments.AttachItems(objNewSellOperation)
                ' The record joins the collection only after the units are reduced. The entity is
                ' then saved, and the form is reset and the tree redrawn so the new sale appears
                ' in it.
                GlobalValues.CurrentEntity.SaleRecordCollection.Add(objNewSellOperation)

                Controller.SaveCurrentEntity(False)
                Utilities.ClearControls(Me.grpMain)
                Mode = FormMode.View
                DrawTree()
                objCurrentSale = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any selection first resets objCurrentSale. A sale node is shown and remembered; the root or
    ''' a code node just clears the entries.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        objCurrentSale = Nothing

        If trvItems.SelectedNode.Tag IsNot Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is SaleRecord Then
            ' Mode is set to View before ShowSaleRecord so the code list already includes sold
            ' codes when the record's code is selected.
            Mode = FormMode.View
            ' View mode disables attachments, so they are turned back on here for a saved sale.
            ctrAttachments.Enabled = True
            ShowSaleRecord(CType(trvItems.SelectedNode.Tag, SaleRecord))
            objCurrentSale = CType(trvItems.SelectedNode.Tag, SaleRecord)
        Else
            Utilities.ClearControls(grpMain)
            Mode = FormMode.View
        End If
    End Sub

    ''' <summary>
    ''' Copies a saved SaleRecord into the controls and rebuilds the panel from its inner lines
    ''' rather than from current holdings.
    ''' </summary>
    Private Sub ShowSaleRecord(ByVal argRecord As SaleRecord)

        With argRecord

            ' Selecting the code raises DrawLines, which in View mode clears pnlLines. The
            ' record's lines are therefore added later in this method.
            If cmbAssetCodes.Items.Contains(.AssetCode) Then
                cmbAssetCodes.SelectedItem = .AssetCode
            Else
                MessageBox.Show("The asset code for this sale (" & .AssetCode & ") could not be selected because there are no units currently owned.", _
                                "Could not select " & .AssetCode, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            cbxSalePrice.DecimalValue = .SalePricePerUnit
            dtxNumberOfUnitsSold.Text = .TotalNumberOfUnitsSold.ToString
            dclSaleDate.DateValue = .SaleDate
            ctxCostOfSale.DecimalValue = .CostOfSaleExTax

            ' When the stored tax ID matches no tax type, for example on a sale with no tax, the
            ' tax combo keeps its current selection.
            Dim objTaxOnSale As ConsumptionTax = GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxIDOnCostOfSale)
            If objTaxOnSale IsNot Nothing Then
                cmbTaxTypeOnCost.SelectedItem = objTaxOnSale
            End If
            ' The displayed tax amount is the total of the paid and expensed parts.
            ctxTaxAmountOnCost.DecimalValue = .PaidTaxAmountOnCostOfSale + .ExpensedTaxAmountOnCostOfSale

            Dim objBank As BankAccount = GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(.BankAccountID)
            If objBank IsNot Nothing Then
                cmbBankAccount.SelectedItem = objBank
            Else
                MessageBox.Show("The bank account used in this sale (ID: " & .BankAccountID & " could not be shown. It may have been deleted.", _
                                "Bank Account not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            pnlLines.Controls.Clear()
            For Each objLine As SaleRecordInnerLine In .InnerLines
                Dim objNewDisplayLine As New SaleDisplayLine(objLine, .SalePricePerUnit, Me)
                ' Each display line carries its SaleRecordInnerLine in Tag. btnReverse_Click reads
                ' the cost base and units held before the sale back from there.
                objNewDisplayLine.Tag = objLine
                objNewDisplayLine.Location = New Drawing.Point(0, pnlLines.Controls.Count * 25)
                pnlLines.Controls.Add(objNewDisplayLine)
            Next

            ctrAttachments.SetLinkedObject(argRecord)

            ' Bottom totals are recalculated from the rebuilt lines.
            UpdateBottomTotals()

        End With

    End Sub

    ''' <summary>
    ''' With a sale node selected, the shown record is updated and saved. Root and code nodes have
    ''' no Tag, so for those the entity file is simply saved.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing Then
            SaveChanges()
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "File Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Function ValidateInformation() As Boolean
        Return True
    End Function

    Private Function FillUpItemFromScreen(ByRef ArgsAssetClassObj As AssetClass) As AssetClass

        Dim objAssetClass As AssetClass = ArgsAssetClassObj
        objAssetClass = Nothing
        Return ArgsAssetClassObj

    End Function

    ''' <summary>
    ''' Updates the remembered sale in the collection, refreshes the tree, and then saves the entity
    ''' whether or not a sale was remembered.
    ''' </summary>
    Private Sub SaveChanges()

        If ValidateInformation() Then
            If objCurrentSale IsNot Nothing Then
                ctrAttachments.AttachItems(CType(objCurrentSale, SaleRecord))
                GlobalValues.CurrentEntity.SaleRecordCollection.Update(CType(objCurrentSale, SaleRecord))

                Utilities.ClearControls(grpMain)
                DrawTree()
                Mode = FormMode.View
            End If
            Controller.SaveCurrentEntity(False)

        End If
    End Sub

    ''' <summary>
    ''' Class number that filters asset codes, assets, the tree and new records. It is read on every
    ''' use and never cached.
    ''' </summary>
    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get

        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Looked up from the entity on every access, so it returns Nothing while no class matches
    ''' AssetClassNumber.
    ''' </summary>
    Public ReadOnly Property AssetClass() As AssetClass
        Get
            Return GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)
        End Get
    End Property

#End Region

#Region " Line Processing Handlers "

    ''' <summary>
    ''' Rebuilds the allocation lines for the selected code. Only Add mode gets lines; in View mode
    ''' the panel is left empty for ShowSaleRecord to fill.
    ''' </summary>
    Public Sub DrawLines()

        Dim dteSaleDate As Date = dclSaleDate.DateValue

        If dteSaleDate = Date.MinValue Then
            dteSaleDate = Today ' If the user has put in a dubious date, sent to today for display purposes
        End If

        pnlLines.Controls.Clear()

        ' Index 0 is the "-- Select --" entry, so no lines are drawn.
        If cmbAssetCodes.SelectedIndex = 0 Then Exit Sub

        If Mode = FormMode.View Then Exit Sub

        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

            ' Qualifying assets have this code and class and hold more than zero units on the sale
            ' date.
            If TypeOf objAsset Is FinancialBase AndAlso CType(objAsset, FinancialBase).Code.Equals(cmbAssetCodes.SelectedItem) _
              AndAlso CType(objAsset, FinancialBase).AssetClassNumber.Equals(AssetClassNumber) _
              AndAlso CType(objAsset, FinancialBase)(dteSaleDate) > 0 Then

                ' Standard holdings qualify, and so do derivatives whose action is Take. Other
                ' derivative actions produce no line.
                If TypeOf objAsset Is FinancialStandard OrElse (TypeOf objAsset Is FinancialDerivative AndAlso _
                  CType(objAsset, FinancialDerivative).DerivativeAction = DerivativeAction.Take) Then

                    Dim objNewLine As New SaleDisplayLine(CType(objAsset, FinancialBase), dteSaleDate, Me)

                    ' Net price per unit is (price × units − costs) / units, where costs are the
                    ' cost of sale plus the part of the tax not credited. Example: price 5 × 100
                    ' units = 500, cost 20, tax 2 at 100% credit gives costs 20, so 480 / 100 =
                    ' 4.80. With no tax type, the full tax is added to costs.
                    Dim decNewPrice As Decimal = (cbxSalePrice.DecimalValue * CType(dtxNumberOfUnitsSold.Text, Decimal))

                    Dim objTaxOnCostOfSale As ConsumptionTax
                    If TypeOf cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
                        objTaxOnCostOfSale = CType(cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
                    End If

                    Dim decTotalCosts As Decimal
                    If objTaxOnCostOfSale Is Nothing Then
                        decTotalCosts = ctxCostOfSale.DecimalValue + ctxTaxAmountOnCost.DecimalValue
                    Else
                        decTotalCosts = ctxCostOfSale.DecimalValue + (ctxTaxAmountOnCost.DecimalValue * ((100 - objTaxOnCostOfSale.InputCreditPercent) / 100))
                    End If

                    ' With zero units designated, the line keeps whatever per-unit price it was
                    ' built with, which avoids dividing by zero.
                    If CType(dtxNumberOfUnitsSold.Text, Decimal) <> 0 Then
                        objNewLine.SalePricePerUnit = (decNewPrice - decTotalCosts) / CType(dtxNumberOfUnitsSold.Text, Decimal)
                    End If

                    objNewLine.Location = New Drawing.Point(0, pnlLines.Controls.Count * 26)
                    ' Lines are 26 pixels apart, and every line whose position in the panel is
                    ' even is shaded, starting with the first.
                    If pnlLines.Controls.Count Mod 2 = 0 Then
                        objNewLine.BackColor = SystemColors.ControlLight
                    End If
                    pnlLines.Controls.Add(objNewLine)
                End If
            End If
        Next

        ' A chosen default rule is copied onto every new line so the user need not pick it line by
        ' line.
        If cmbDefaultRule.SelectedIndex <> 0 Then
            For Each objLine As SaleDisplayLine In pnlLines.Controls
                objLine.cmbRuleApplied.SelectedItem = cmbDefaultRule.SelectedItem
            Next
        End If

    End Sub

    ''' <summary>
    ''' Changing the code or the sale date rebuilds the lines, because the eligible holdings depend
    ''' on both.
    ''' </summary>
    Private Sub cmbAsset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAssetCodes.SelectedIndexChanged
        DrawLines()
    End Sub


    Private Sub dclSaleDate_DateChanged(ByVal dteDateValue As Date) Handles dclSaleDate.DateChanged
        DrawLines()
    End Sub

    ''' <summary>
    ''' A price change only recalculates the existing lines; it does not rebuild them.
    ''' </summary>
    Private Sub cbxSalePrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSalePrice.TextChanged
        UpdateSalePriceOnAllLines()
    End Sub

#End Region

#Region " Totals Processing (Bottom Line) "

    ''' <summary>
    ''' Sums units, profit and the taxable and non-taxable parts over all panel lines into the
    ''' bottom boxes that the process step stores.
    ''' </summary>
    Public Sub UpdateBottomTotals()
        Dim decProfitTotal As Decimal, decNonTaxableTotal As Decimal, decTaxableTotal As Decimal, decSold As Decimal

        ' The units total uses the same number of decimal places as the units entered.
        dtxTotalNumberOfUnitsToSell.DecimalPlaces = dtxNumberOfUnitsSold.DecimalPlaces

        For Each objLine As SaleDisplayLine In pnlLines.Controls
            decSold += objLine.NumberOfUnitsSold
            decProfitTotal += objLine.ProfitTotal
            decTaxableTotal += objLine.TaxableGainLossAmount
            decNonTaxableTotal += objLine.NonTaxableGainLossAmount
        Next

        cbxProfitTotal.DecimalValue = decProfitTotal
        cbxNonTaxableTotal.DecimalValue = decNonTaxableTotal
        cbxTaxableTotal.DecimalValue = decTaxableTotal
        dtxTotalNumberOfUnitsToSell.Text = decSold

    End Sub

    Private Sub cmbTaxTypeOnCost_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxTypeOnCost.SelectedIndexChanged
        TaxPaidOnUpdater()
    End Sub

    Private Sub ctxCostOfSale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxCostOfSale.TextChanged
        TaxPaidOnUpdater()
    End Sub

    ''' <summary>
    ''' Recomputes the tax on cost of sale from the chosen rate, then refreshes line prices.
    ''' Example: a cost of 200 at 10% gives 20. Choosing "None" sets the tax to zero.
    ''' </summary>
    Private Sub TaxPaidOnUpdater()
        If TypeOf cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
            Dim objTaxType As ConsumptionTax = CType(cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
            ctxTaxAmountOnCost.DecimalValue = ctxCostOfSale.DecimalValue * (objTaxType.Percentage / 100)
        Else
            ctxTaxAmountOnCost.DecimalValue = Decimal.Zero
        End If

        UpdateSalePriceOnAllLines()
    End Sub

    Private Sub dtxNumberOfUnitsSold_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxNumberOfUnitsSold.TextChanged
        UpdateSalePriceOnAllLines()
    End Sub

    Private Sub ctxTaxAmountOnCost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxTaxAmountOnCost.TextChanged
        UpdateSalePriceOnAllLines()
    End Sub

    ''' <summary>
    ''' Uses the same net-price formula as DrawLines, but applies it to lines already in the panel.
    ''' UpdateLine is called only on lines with units allocated.
    ''' </summary>
    Private Sub UpdateSalePriceOnAllLines()
        Dim decNewPrice As Decimal = (cbxSalePrice.DecimalValue * CType(dtxNumberOfUnitsSold.Text, Decimal))

        Dim objTaxOnCostOfSale As ConsumptionTax
        If TypeOf cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
            objTaxOnCostOfSale = CType(cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
        End If

        Dim decTotalCosts As Decimal
        If objTaxOnCostOfSale Is Nothing Then
            decTotalCosts = ctxCostOfSale.DecimalValue + ctxTaxAmountOnCost.DecimalValue
        Else
            decTotalCosts = ctxCostOfSale.DecimalValue + (ctxTaxAmountOnCost.DecimalValue * ((100 - objTaxOnCostOfSale.InputCreditPercent) / 100))
        End If

        For Each objLine As SaleDisplayLine In pnlLines.Controls
            ' Skipped entirely while zero units are designated, to avoid dividing by zero.
            If CType(dtxNumberOfUnitsSold.Text, Decimal) <> 0 Then
                objLine.SalePricePerUnit = (decNewPrice - decTotalCosts) / CType(dtxNumberOfUnitsSold.Text, Decimal)
                If objLine.NumberOfUnitsSold <> 0 Then
                    objLine.UpdateLine()
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the index, not the item, so this relies on each line's rule list being ordered like
    ''' the default list.
    ''' </summary>
    Private Sub cmbDefaultRule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDefaultRule.SelectedIndexChanged
        If pnlLines.Controls.Count > 0 Then
            For Each objLine As SaleDisplayLine In pnlLines.Controls
                objLine.cmbRuleApplied.SelectedIndex = cmbDefaultRule.SelectedIndex
            Next
        End If
    End Sub

#End Region

#Region " Validation "

    ''' <summary>
    ''' Stops at the first failed check and returns False after telling the user. Manual-edit
    ''' prompts let the user proceed by answering Yes.
    ''' </summary>
    Private Function ValidateEntry() As Boolean

        If cmbAssetCodes.SelectedIndex = 0 Then
            MessageBox.Show("Please select what you would like to sell.", "No asset selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAssetCodes.DroppedDown = True
            Return False
        End If

        If cmbBankAccount.SelectedItem Is Nothing Then
            MessageBox.Show("Please select the bank account that will receive the proceeds of the sale.", "No bank account selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim decUnitsSold As Decimal

        For Each objLine As SaleDisplayLine In pnlLines.Controls
            decUnitsSold += objLine.NumberOfUnitsSold
        Next

        ' The two checks together require the line allocations to equal the designated units
        ' exactly. Example: 100 designated with lines of 60 and 30 gives 90, which fails this
        ' first check.
        If decUnitsSold < CType(dtxNumberOfUnitsSold.Text, Decimal) Then
            MessageBox.Show(dtxNumberOfUnitsSold.Text & " units have been designated for sale (shown near the top left)" & vbNewLine _
                & "but only " & decUnitsSold.ToString & " units have been allocated on the different lines in the " _
                & "middle of the screen." & vbNewLine & vbNewLine & _
                "Please change the number of units to be sold or the allocations between the different lines on the screen.", _
                "Mismatch of allocation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If decUnitsSold > CType(dtxNumberOfUnitsSold.Text, Decimal) Then
            MessageBox.Show(dtxNumberOfUnitsSold.Text & " units have been designated for sale (shown near the top left)" & vbNewLine _
                & "but " & decUnitsSold.ToString & " units have been allocated on the different lines in the " _
                & "middle of the screen." & vbNewLine & vbNewLine & _
                "Please change the number of units to be sold or the allocations between the different lines on the screen.", _
                "Mismatch of allocation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Reached only once the allocations match, so this rejects the case where both totals are
        ' zero or negative.
        If CType(dtxNumberOfUnitsSold.Text, Decimal) <= 0 Then
            MessageBox.Show("The number of units allocated for sale is less than or equal to zero." & vbNewLine & vbNewLine _
                & "Please enter the number of units sold.", "Number of units sold is not valid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtxNumberOfUnitsSold.Select()
            Return False
        End If

        ' The sale date must be present, not in the future, and inside the entity's current
        ' accounting period.
        If dclSaleDate.DateValue = Date.MinValue Then
            MessageBox.Show("Sale date is either blank or not a possible date." & vbNewLine & vbNewLine _
                & "Please enter a sale date.", "Sale date not entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If dclSaleDate.DateValue > Today Then
            MessageBox.Show("The date of the sale may not be in the future." & vbNewLine & vbNewLine _
                & "Please change sale date.", "Sale date in future", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If dclSaleDate.DateValue < GlobalValues.CurrentEntity.StartOfPeriod Then
            MessageBox.Show("The date of the sale entered is before the start of the current accounting period (" & _
                GlobalValues.CurrentEntity.StartOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) _
                & ")." & vbNewLine _
                & "Transactions may not be processed outside the current accounting period." & vbNewLine & vbNewLine & _
                "Please change the sale date.", _
                "Sale date before start date of accounting period", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If dclSaleDate.DateValue > GlobalValues.CurrentEntity.EndOfPeriod Then
            MessageBox.Show("The date of the sale entered is after the end of the current accounting period (" & _
                GlobalValues.CurrentEntity.EndOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) _
                & ")." & vbNewLine _
                & "Transactions may not be processed outside the current accounting period." & vbNewLine & vbNewLine & _
                "Please change the sale date.", _
                "Sale date after end date of accounting period", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' At least one line is required, so the unit checks above cannot pass with an empty panel
        ' and zero units.
        If pnlLines.Controls.Count = 0 Then
            MessageBox.Show("There are no assets listed for sale.", "No assets listed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        For Each objLine As SaleDisplayLine In pnlLines.Controls
            ' Only lines with units allocated are checked. Lines with zero units are left in the
            ' panel and still become inner lines.
            If CType(objLine.dtxNumberOfUnitsSoldOnLine.Text, Decimal) > 0 Then
                Dim decProfLoss As Decimal = objLine.ProfitTotal
                Dim decTaxable As Decimal = objLine.TaxableGainLossAmount
                Dim decNonTaxable As Decimal = objLine.NonTaxableGainLossAmount

                ' The comparison is made at two decimals. Example: a profit of 10.004 against a
                ' taxable part of 6 plus a non-taxable part of 4 passes, since both round to
                ' 10.00.
                If Decimal.Round(decProfLoss, 2) <> Decimal.Round(decTaxable + decNonTaxable, 2) Then
                    MessageBox.Show("Profit / loss total for " & objLine.lblAssetDisplay.Text & " (" & decProfLoss.ToString & _
                        ") does not equal the sum of the taxable (" & decTaxable.ToString & ") and non taxable (" & decNonTaxable.ToString & ")" _
                        & " amounts." & vbNewLine & vbNewLine & "This transaction cannot be processed.", "Profit / loss amount error", MessageBoxButtons.OK, _
                         MessageBoxIcon.Error)
                    Return False
                End If

                ' A back colour other than Window is taken to mean the field was edited by hand,
                ' and the user must confirm keeping it.
                If objLine.cbxCostBase.BackColor <> SystemColors.Window Then
                    If MessageBox.Show("It looks like the cost base for " & objLine.lblAssetDisplay.Text & " has been modified manually. " & _
                        "This may introduce serious accounting errors." & vbNewLine & vbNewLine & _
                    "Are you sure you would like to use this modified cost base?", "Cost base modified manually", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        Return False
                    End If
                End If

                If objLine.cbxTaxableTotal.BackColor <> SystemColors.Window Then
                    If MessageBox.Show("It looks like the profit / loss taxable field for " & objLine.lblAssetDisplay.Text & " has been modified manually, " & _
                        "this may introduce serious accounting errors." & vbNewLine & vbNewLine & _
                    "Are you sure you would like to use this modified profit / loss taxable amount?", "Profit / loss taxable modified manually", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        Return False
                    End If
                End If

                If objLine.cbxNonTaxableTotal.BackColor <> SystemColors.Window Then
                    If MessageBox.Show("It looks like the profit / loss non taxable field for " & objLine.lblAssetDisplay.Text & " has been modified manually, " & _
                        "this may introduce serious accounting errors." & vbNewLine & vbNewLine & _
                    "Are you sure you would like to use this modified profit / loss non taxable amount?", "Profit / loss non taxable base modified manually", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        Return False
                    End If
                End If

                ' A non-blank string from FinancialAssetActivity.ValidationString blocks the sale
                ' and is shown to the user as is.
                Dim strValidationString As String = FinancialAssetActivity.ValidationString(objLine.AssetID, objLine.lblAssetDisplay.Text, _
                                AssetClassNumber, dclSaleDate.DateValue, "Sale")

                If strValidationString.Trim.Length > 0 Then
                    MessageBox.Show(strValidationString, "Chronological order violated", _
                       MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Shows a summary of everything entered and returns True only when the user answers Yes.
    ''' </summary>
    Private Function Confirm() As Boolean
        Dim sbConfirm As New System.Text.StringBuilder

        sbConfirm.Append("Are you sure you would like to process the following sale?" & vbNewLine & vbNewLine)
        sbConfirm.Append("Asset sold: " & cmbAssetCodes.SelectedItem.ToString & vbNewLine & vbNewLine)

        sbConfirm.Append("Total number of units sold: " & dtxNumberOfUnitsSold.Text & vbNewLine)
        sbConfirm.Append("Sale price per unit: " & cbxSalePrice.Text & vbNewLine)
        sbConfirm.Append("Sale date: " & dclSaleDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & _
                         vbNewLine & vbNewLine)

        sbConfirm.Append("Cost of sale (ex tax): " & ctxCostOfSale.Text & vbNewLine)
        sbConfirm.Append("Tax on sale: " & cmbTaxTypeOnCost.SelectedItem.ToString & vbNewLine)
        sbConfirm.Append("Tax amount: " & ctxTaxAmountOnCost.Text & vbNewLine & vbNewLine)

        sbConfirm.Append("Total Profit / Loss: " & cbxProfitTotal.Text & vbNewLine)
        sbConfirm.Append("Taxable Profit / Loss: " & cbxTaxableTotal.Text & vbNewLine)
        sbConfirm.Append("Non Taxable Profit / Loss: " & cbxNonTaxableTotal.Text & vbNewLine & vbNewLine)
        sbConfirm.Append("Proceeds from the sale will go to " & cmbBankAccount.SelectedItem.ToString & vbNewLine & vbNewLine)

        sbConfirm.Append("Are you sure you would like to continue and process this sale?")

        Return MessageBox.Show(sbConfirm.ToString, "Process?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes

    End Function

#End Region

#Region " Reversal "

    ''' <summary>
    ''' Reverses the sale selected in the tree in a set order: validate each asset and confirm, deal
    ''' with the journal, restore units and cost base, remove the record, save, and redraw.
    ''' </summary>
    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click

        If trvItems.SelectedNode Is Nothing OrElse trvItems.SelectedNode.Tag Is Nothing OrElse _
                Not TypeOf trvItems.SelectedNode.Tag Is SaleRecord Then
            MessageBox.Show("Please select which sale you would like to reverse.", "No sale selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Every inner line's asset must pass the chronology check. A missing asset asks whether to
        ' continue, and answering No stops the reversal before anything changes.
        For Each objLine As SaleRecordInnerLine In CType(trvItems.SelectedNode.Tag, SaleRecord).InnerLines
            Dim objAsset As FinancialBase
            objAsset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(objLine.AssetID), FinancialBase)

            '' Check chronological order.

            Dim objFindAnotherWay As Object = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(objLine.AssetID)

            If objAsset IsNot Nothing Then
                Dim strValidationString As String = FinancialAssetActivity.ValidationString(objAsset.ID, objAsset.ToString, _
                                     AssetClassNumber, dclSaleDate.DateValue, "Sale reversal")

                If strValidationString.Trim.Length > 0 Then
                    MessageBox.Show(strValidationString, "Chronological order violated", _
                       MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                If MessageBox.Show(objLine.AssetID & " could not be found and may have been deleted." & _
                    vbNewLine & vbNewLine & "Continue with reversal?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = _
                     Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Next

        Dim objSaleRecord As SaleRecord = CType(trvItems.SelectedNode.Tag, SaleRecord)

        Dim sbConfirm As New System.Text.StringBuilder
        sbConfirm.Append("Reversal of a sale will affect all of the Assets which were subject to this event." & vbNewLine & vbNewLine)
        sbConfirm.Append("The removal will reverse the effects of the original event.  Removal is permanent." & vbNewLine)
        sbConfirm.Append("The transaction created to record the sale will be reversed." & vbNewLine & vbNewLine)
        sbConfirm.Append( _
            "Are you sure you would like to permanently reverse the sale recorded for " _
            & objSaleRecord.AssetCode & " on the " & _
            objSaleRecord.SaleDate.ToString("d", Global.GlobalValues.CurrentEntity.CultureInfo) & _
            " and reverse its effects?" & vbNewLine & vbNewLine _
            )

        Dim sbResults As New System.Text.StringBuilder

        sbResults.Append("Results of removal:" & vbNewLine & vbNewLine)

        ' Nothing is changed unless this confirmation is answered Yes.
        If MessageBox.Show(sbConfirm.ToString, "Please Confirm", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            ' The journal is handled in one of three ways: not found (reverse it manually),
            ' already reversed (nothing to do), or reversed now if the user agrees. Any of these
            ' outcomes still goes on to the asset restore below.
            Dim objTrans As Transaction = GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(objSaleRecord.TransactionID)

            If objTrans Is Nothing Then
                MessageBox.Show("The transaction (ID:" & objSaleRecord.TransactionID & ") created as part of this sale could not be found." _
                    & vbNewLine & vbNewLine & _
                    "Please reverse this transaction manually.", "Transaction not found.", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf objTrans.Reversed Then
                MessageBox.Show("The transaction (ID:" & objSaleRecord.TransactionID & ") created as part of this sale has already been " _
                    & "reversed from another source." & vbNewLine & "Automatic Reversal is not neccessary.", "Transaction already reversed.", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If MessageBox.Show("The transaction (ID:" & objSaleRecord.TransactionID & ") created as part of this sale needs to be reversed " _
                    & "to process a complete reversal." & vbNewLine & _
                    "Would you like this reversal to be performed now?", "Transaction reversal needed.", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    If objTrans.Reverse(True) Then
                        MessageBox.Show("Reversal successful.", "Success.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Reversal could not be processed." & vbNewLine & vbNewLine & "Please reverse transaction " _
                           & objSaleRecord.TransactionID & " manually.", "Failed.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If

            ' The restore reads the panel, whose Tags were set by ShowSaleRecord for the selected
            ' sale. The panel must therefore still show that sale's lines.
            For Each objDisplayLine As SaleDisplayLine In pnlLines.Controls
                ''for all assets involved in the Sale 
                Dim objAsset As FinancialBase
                Dim objLine As SaleRecordInnerLine

                objAsset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(objDisplayLine.AssetID), FinancialBase)
                objLine = CType(objDisplayLine.Tag, SaleRecordInnerLine)

                ' The cost base per unit is restored, and the units held on the sale date are set
                ' back to the stored count before the sale, rather than having the sold units
                ' added on.
                If objAsset IsNot Nothing Then

                    '' Add back the cost base
                    objAsset.CostBasePerUnit = objLine.CostBase

                    '' Add the amount of units sold
                    objAsset(objSaleRecord.SaleDate) = objLine.NumberOfUnitsHeldBeforeSale

                    sbResults.Append("Sale " & objAsset.ToString & " reversed and removed successfully." & vbNewLine)

                Else
                    sbResults.Append("Sale for " & objLine.AssetLabelText & " could not be reversed because the asset no longer exists. " _
                       & "The operation has been removed." & vbNewLine)
                End If
            Next

            ' The record is removed whether or not its assets still exist.
            GlobalValues.CurrentEntity.SaleRecordCollection.Remove(CType(trvItems.SelectedNode.Tag, SaleRecord))
            ' The results are shown only while the text is under 500 characters.
            If sbResults.ToString.Length < 500 Then
                MessageBox.Show(sbResults.ToString, "Results", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Controller.SaveCurrentEntity(False)
            DrawTree()
            ' Selecting the root raises trvItems_AfterSelect, which clears the entries and stays
            ' in View mode.
            trvItems.SelectedNode = trvItems.Nodes(0)
        End If

    End Sub

    ''' <summary>
    ''' Opens a new, non-modal foreign exchange form on each click.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim objForm As New FrmForeignExchange
        objForm.Show()
    End Sub

#End Region

End Class
