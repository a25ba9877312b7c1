' Records the sale of a financial asset whose details come from an imported transaction.
' SetSelectedValues and AssetClassNumber must be set before the form loads. Load fills the tax,
' bank and rule lists, then LoadImportTransaction copies the import's code, quantity, price, date
' and brokerage into the controls and calls DrawLines. DrawLines builds one SaleDisplayLine for
' each matching asset that still holds units on the sale date. Changes to price, units, cost or
' tax push a net per-unit price into every line, and UpdateBottomTotals sums the lines. Processing
' runs ValidateEntry and Confirm, then builds a SaleRecord, an optional journal, reduced holdings
' and an entry in the entity's SaleRecordCollection.
Imports System.Text

Public Class FrmSellImportTransaction
    ''' <summary>
    ''' SaveChanges clears grpMain only when this holds a value.
    ''' </summary>
    Dim objCurrentSale As Object
    Dim strAssetClassNumber As String
    ''' <summary>
    ''' Imported trade being sold, supplied through SetSelectedValues. LoadImportTransaction reads
    ''' its fields, so it must be set before Load runs or reading its Code throws a
    ''' NullReferenceException. btnAdd_Click appends a description of each sold line to its Memo.
    ''' </summary>
    Dim ObjImportTransaction As TransactionImportExport
    ''' <summary>
    ''' Capital gain rule preselected in cmbDefaultRule by LoadImportTransaction; it comes from
    ''' SetSelectedValues.
    ''' </summary>
    Dim ObjCapGainRule As CapitalGainRule
    ''' <summary>
    ''' Bank account preselected in cmbBankAccount by LoadImportTransaction; it comes from
    ''' SetSelectedValues.
    ''' </summary>
    Dim ObjBankAccount As BankAccount

    ''' <summary>
    ''' Type number of the asset class being sold. It sets the caption, is stored on the SaleRecord
    ''' and is passed to the chronology check in ValidateEntry, so it must be assigned before the
    ''' form is shown.
    ''' </summary>
    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal value As String)
            strAssetClassNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Looked up again from the current entity on every read rather than cached, so it follows any
    ''' change to AssetClassNumber.
    ''' </summary>
    Public ReadOnly Property AssetClass() As AssetClass
        Get
            Return GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)
        End Get
    End Property

    ''' <summary>
    ''' Fills the lookup combos before LoadImportTransaction runs, because that method selects items
    ''' inside them. The tax list holds the "None" string at index 0 followed by ConsumptionTax
    ''' objects. For this reason, callers test TypeOf ConsumptionTax rather than the index to tell
    ''' whether a real tax is chosen.
    ''' </summary>
    Private Sub FrmSellImportTransaction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objAssetClass As AssetClass
        Dim objConsumptionTax As ConsumptionTax
        Dim objBankAcc As BankAccount
        Dim objCapitalGainRule As CapitalGainRule
        Dim ObjBankAccountPrimary As BankAccount

        Utilities.CascadeHelp(Me, "SellingFinancialAssets.htm")
        objAssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)

        ' If no class matches AssetClassNumber, the caption and header keep their designer text.
        If Not objAssetClass Is Nothing Then
            Me.Text = "Selling " + objAssetClass.Name
            Me.lblHeader.Text = "Selling " + objAssetClass.Name
        End If

        cmbTaxTypeOnCost.Items.Clear()
        cmbTaxTypeOnCost.Items.Add("None")

        For Each objConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbTaxTypeOnCost.Items.Add(objConsumptionTax)
        Next

        ' Choosing "None" raises SelectedIndexChanged, which runs TaxPaidOnUpdater and sets the
        ' tax amount on cost to zero.
        cmbTaxTypeOnCost.SelectedIndex = 0

        cmbBankAccount.Items.Clear()

        For Each objBankAcc In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If objBankAcc.IsPrimary Then ObjBankAccountPrimary = objBankAcc
            cmbBankAccount.Items.Add(objBankAcc)
        Next

        ' The placeholder takes index 0. cmbDefaultRule_SelectedIndexChanged copies the selected
        ' index, not the item, onto each line's cmbRuleApplied.
        cmbDefaultRule.Items.Add("-- None --")

        For Each objCapitalGainRule In GlobalValues.CurrentEntity.CapitalGainRuleCollection.Items
            cmbDefaultRule.Items.Add(objCapitalGainRule)
        Next

        ' Must run last, after every combo above has its items, so the import's rule and bank
        ' account can be selected.
        LoadImportTransaction()
    End Sub

#Region " Add "
    ''' <summary>
    ''' Handles btnProcess. It runs ValidateEntry and then Confirm and stops on either refusal. When
    ''' the user declines to continue after a failed journal, the sub exits with no record added and
    ''' no holdings changed. ObjImportTransaction.Memo already holds the lines appended in this
    ''' pass, and the dialog stays open. On success, setting DialogResult to OK closes the modal
    ''' form.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim boolValidate As Boolean

        boolValidate = ValidateEntry()

        If boolValidate Then
            boolValidate = Confirm()

            If boolValidate Then
                Dim ObjSaleRecord As New SaleRecord
                Dim objSaleLine As SaleRecordInnerLine
                Dim objSaleDisplayLine As SaleDisplayLine
                Dim objTransaction As Transaction
                Dim StrbMsg As StringBuilder
                Dim objFin As FinancialBase
                Dim objTaxType As ConsumptionTax
                Dim decTaxAmount As Decimal

                ' Attachments are moved onto the new record before any of its other fields are
                ' filled.
                AttachmentsControl1.AttachItems(ObjSaleRecord)

                ObjSaleRecord.AssetClassNumber = AssetClassNumber
                ' LoadImportTransaction always places the import code at index 0 and selects it,
                ' so SelectedItem is set here.
                ObjSaleRecord.AssetCode = cmbAssetCodes.SelectedItem.ToString
                ObjSaleRecord.CapGainLossNonTaxable = cbxNonTaxableTotal.DecimalValue
                ObjSaleRecord.CapGainLossTaxable = cbxTaxableTotal.DecimalValue
                ObjSaleRecord.CapitalGainLossTotal = cbxProfitTotal.DecimalValue
                ObjSaleRecord.CostOfSaleExTax = ctxCostOfSale.DecimalValue

                ObjSaleRecord.SaleDate = dclSaleDate.DateValue

                ObjSaleRecord.SalePricePerUnit = cbxSalePrice.DecimalValue

                ' Tax applies only when a ConsumptionTax object is selected; the "None" string
                ' falls to the Else branch.
                If TypeOf cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
                    objTaxType = CType(cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
                    decTaxAmount = ctxTaxAmountOnCost.DecimalValue

                    ' If the tax box still shows the rounded computed value, the unrounded product
                    ' is stored instead; a hand-typed amount is kept as entered. Example: cost
                    ' 33.33 at 10% gives 3.333; a box showing 3.33 equals Round(3.333, 2), so
                    ' TotalTaxOnSale becomes 3.333.
                    If decTaxAmount = Math.Round(ctxCostOfSale.DecimalValue * (objTaxType.Percentage / 100), 2) Then
                        decTaxAmount = ctxCostOfSale.DecimalValue * (objTaxType.Percentage / 100)
                    End If

                    ObjSaleRecord.TotalTaxOnSale = decTaxAmount

                    ' The claimable share is rounded to cents, and the expensed share is the exact
                    ' remainder, so the two always add back to TotalTaxOnSale. Example: 3.333 at
                    ' 100% input credit gives a paid share of 3.33 and an expensed share of 0.003.
                    ObjSaleRecord.PaidTaxAmountOnCostOfSale = Math.Round(decTaxAmount * (objTaxType.InputCreditPercent / 100), 2)
                    ObjSaleRecord.ExpensedTaxAmountOnCostOfSale = decTaxAmount - ObjSaleRecord.PaidTaxAmountOnCostOfSale
                    ObjSaleRecord.TaxIDOnCostOfSale = objTaxType.ID
                Else
                    ObjSaleRecord.TotalTaxOnSale = 0
                    ObjSaleRecord.ExpensedTaxAmountOnCostOfSale = 0
                    ObjSaleRecord.PaidTaxAmountOnCostOfSale = 0
                    ' Without a tax type, all tax fields are zeroed and the tax ID is left empty.
                    ObjSaleRecord.TaxIDOnCostOfSale = ""
                End If

                ' ValidateEntry has already parsed this text with CDec, so it holds a number by
                ' this point.
                ObjSaleRecord.TotalNumberOfUnitsSold = CDec(dtxNumberOfUnitsSold.Text)

                ' ValidateEntry rejects an empty bank selection, so the cast has an item to read.
                ObjSaleRecord.BankAccountID = CType(cmbBankAccount.SelectedItem, BankAccount).ID

                ' Every control in pnlLines must be a SaleDisplayLine, since the loop variable is
                ' typed that way; DrawLines adds nothing else. Lines with zero units sold still go
                ' into AssetsInvolved and InnerLines.
                For Each objSaleDisplayLine In Me.pnlLines.Controls
                    ObjSaleRecord.AssetsInvolved.Add(objSaleDisplayLine.Asset)

                    objSaleLine = New SaleRecordInnerLine

                    'dirty hack to get round saleDisplayLine's annomonty (poke, poke, via a public member)
                    objSaleLine.AssetID = objSaleDisplayLine.AssetID
                    objSaleLine.AssetLabelText = objSaleDisplayLine.lblAssetDisplay.Text
                    objSaleLine.CostBase = objSaleDisplayLine.CostBase
                    ' The back colours of the cost base and of the two gain fields are kept
                    ' because ValidateEntry treats any colour other than SystemColors.Window as a
                    ' sign of a manual edit.
                    objSaleLine.CostBaseColor = objSaleDisplayLine.cbxCostBase.BackColor
                    objSaleLine.NonTaxableAmountColor = objSaleDisplayLine.cbxNonTaxableTotal.BackColor
                    objSaleLine.NonTaxableProfitLossAmount = objSaleDisplayLine.NonTaxableGainLossAmount
                    objSaleLine.NumberOfUnitsHeldBeforeSale = objSaleDisplayLine.NumberOfUnitsHeldBeforeSale
                    objSaleLine.NumberOfUnitsSold = objSaleDisplayLine.NumberOfUnitsSold
                    objSaleLine.ProfitTotal = objSaleDisplayLine.ProfitTotal
                    objSaleLine.RuleId = objSaleDisplayLine.RuleID
                    objSaleLine.TaxableAmountColor = objSaleDisplayLine.cbxTaxableTotal.BackColor
                    objSaleLine.TaxableProfitLossAmount = objSaleDisplayLine.TaxableGainLossAmount

                    ObjSaleRecord.InnerLines.Add(objSaleLine)

                    ' Only lines that sell units add to the memo. The DirectCast to
                    ' FinancialStandard throws if the asset is another FinancialBase type. A line
                    ' reads, for example, "5 units of XYZ @ <purchase date> sold for: <5 × line
                    ' unit price>, …", with gains formatted as local currency.
                    If Not objSaleLine.NumberOfUnitsSold = 0 Then
                        With ObjImportTransaction
                            .Memo = ObjImportTransaction.Memo + CStr(objSaleLine.NumberOfUnitsSold) + " units of " + objSaleDisplayLine.Asset.Code + " @ " + DirectCast(objSaleDisplayLine.Asset, FinancialStandard).PurchaseDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + " sold for: " + Utilities.FormatAsLocalCurrency(objSaleLine.NumberOfUnitsSold * objSaleDisplayLine.SalePricePerUnit, 2) + ", Assesable Capital Gain: " + Utilities.FormatAsLocalCurrency(objSaleLine.TaxableProfitLossAmount, 2) + ", Non Assessable Capital Gain: " + Utilities.FormatAsLocalCurrency(objSaleLine.NonTaxableProfitLossAmount, 2) + vbNewLine
                        End With
                    End If
                Next

                ' A journal is only created for sale dates from StartOfPeriod inclusive up to
                ' EndOfPeriod inclusive. Any other date only gets a memo note.
                If ObjSaleRecord.SaleDate >= GlobalValues.CurrentEntity.StartOfPeriod And ObjSaleRecord.SaleDate <= GlobalValues.CurrentEntity.EndOfPeriod Then

                    ' The journal is built from the finished record, shown to the user, and only
                    ' then processed.
                    objTransaction = SaleTransactionCreator.CreateJournal(ObjSaleRecord)

                    If Not objTransaction Is Nothing Then
                        StrbMsg = New StringBuilder
                        StrbMsg.Append("The following transaction has been created as part of this sale: " + vbNewLine + vbNewLine)
                        StrbMsg.Append(objTransaction.FullDisplayString)
                        MessageBox.Show(StrbMsg.ToString, "Transaction Created", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ' boolValidate is reused here: True means the user answered No, which
                        ' aborts the sale. A Yes keeps the sale and still stores the ID of the
                        ' unprocessed transaction.
                        If Not objTransaction.Process() Then
                            boolValidate = MessageBox.Show("The transaction generated for this sale could not be processed." + vbNewLine + vbNewLine + _
                                "Would you like to process the sale and create the transaction manually?", _
                                "Transaction Not Generated.", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No

                            If boolValidate Then
                                Exit Sub
                            End If
                        End If

                        ObjSaleRecord.TransactionID = objTransaction.ID
                    Else
                        ' With no journal, answering Yes continues the sale with an empty
                        ' TransactionID.
                        boolValidate = MessageBox.Show("The transaction for this sale could not be generated automatically." + vbNewLine + vbNewLine + _
                            "Would you like to process the sale and create the transaction manually?", _
                            "Transaction Not Generated.", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No

                        If boolValidate Then
                            Exit Sub
                        End If

                        ObjSaleRecord.TransactionID = ""
                    End If
                Else
                    With ObjImportTransaction
                        .Memo = ObjImportTransaction.Memo + "Sale occured in pervious financial year, hence no General Journal created" & vbNewLine & _
                        "It's impact reflected in the Opening Balance Transaction's calculated figures."
                    End With
                End If

                ' Holdings are reduced only after the journal step, so an aborted sale leaves them
                ' untouched. The default indexer reads the units held on the sale date, and the
                ' same date receives that figure minus the units sold. Example: 100 held and 30
                ' sold writes 70.
                For Each objSaleLine In ObjSaleRecord.InnerLines
                    objFin = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(objSaleLine.AssetID)
                    objFin(ObjSaleRecord.SaleDate) = objFin(ObjSaleRecord.SaleDate) - objSaleLine.NumberOfUnitsSold
                Next

                ' The record joins the entity's collection only after all holdings are adjusted.
                GlobalValues.CurrentEntity.SaleRecordCollection.Add(ObjSaleRecord)

                Me.DialogResult = Windows.Forms.DialogResult.OK

            End If
        End If

    End Sub
#End Region

#Region " CRUD functions "
    Private Function ValidateInformation() As Boolean
        Return True

    End Function

    Private Function FillUpItemFromScreen(ByRef ArgsAssetClassObj As AssetClass) As AssetClass
        Dim objAssetClass As AssetClass

        objAssetClass = ArgsAssetClassObj

        objAssetClass = Nothing

        Return ArgsAssetClassObj
    End Function

    ''' <summary>
    ''' Clears grpMain when a current sale is set, then saves the current entity through Controller
    ''' with a False argument.
    ''' </summary>
    Private Sub SaveChanges()
        If ValidateInformation() Then

            If Not objCurrentSale Is Nothing Then
                Utilities.ClearControls(Me.grpMain)
            End If

            Controller.SaveCurrentEntity(False)

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the line panel from scratch for the selected asset code and the sale date. The
    ''' panel is cleared before the null check, so an empty selection leaves no lines. Each asset's
    ''' holding is read at the sale date, so changing the date can add or drop lines.
    ''' </summary>
    Public Sub DrawLines()
        Dim objAsset As Asset
        Dim dteSaleDate As Date
        Dim decSalePrice As Decimal
        Dim decCostCorrected As Decimal
        Dim objNewDisplayLine As SaleDisplayLine
        Dim objDisplayLine As SaleDisplayLine
        Dim objConsumptionTax As ConsumptionTax

        dteSaleDate = dclSaleDate.DateValue

        ' A zero DateValue means no valid date has been entered, so today's holdings are shown
        ' instead. ValidateEntry later rejects the blank date.
        If dteSaleDate = #12:00:00 AM# Then
            dteSaleDate = Today
        End If

        pnlLines.Controls.Clear()

        If cmbAssetCodes.SelectedItem Is Nothing Then
            Exit Sub
        Else
            For Each objAsset In GlobalValues.CurrentEntity.AssetCollection.Items
                If TypeOf objAsset Is FinancialBase Then
                    ' The match is by code only, so several assets, such as separate purchases of
                    ' one code, each get their own line.
                    If DirectCast(objAsset, FinancialBase).Code.Equals(cmbAssetCodes.SelectedItem) Then
                        If DirectCast(objAsset, FinancialBase)(dteSaleDate) > 0 Then
                            objNewDisplayLine = New SaleDisplayLine(objAsset, dteSaleDate, Me)

                            ' This uses the same net-price formula as UpdateSalePriceOnAllLines,
                            ' so a new line starts with the same unit price as existing ones.
                            decSalePrice = cbxSalePrice.DecimalValue * CDec(dtxNumberOfUnitsSold.Text)

                            If TypeOf cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
                                objConsumptionTax = CType(cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
                            End If

                            If objConsumptionTax Is Nothing Then
                                decCostCorrected = ctxCostOfSale.DecimalValue
                            Else
                                ' The corrected cost adds the share of tax that cannot be claimed
                                ' back. Example: cost 20, tax 2 and a 50% input credit give 20 + 2
                                ' × 0.5 = 21.
                                decCostCorrected = ctxCostOfSale.DecimalValue + (ctxTaxAmountOnCost.DecimalValue * ((100 - objConsumptionTax.InputCreditPercent) / 100))
                            End If

                            If Not CDec(dtxNumberOfUnitsSold.Text) = 0 Then
                                ' The net unit price is (price × units − corrected cost) / units.
                                ' Example: 2.00 × 1000 = 2000 and a cost of 21 give (2000 − 21) /
                                ' 1000 = 1.979. A zero unit count skips this step to avoid
                                ' dividing by zero.
                                objNewDisplayLine.SalePricePerUnit = (decSalePrice - decCostCorrected) / CDec(dtxNumberOfUnitsSold.Text)
                            End If

                            ' Rows are stacked 26 pixels apart, using the count taken before the
                            ' add. Rows at even positions (0, 2, 4 and so on) get the ControlLight
                            ' background.
                            objNewDisplayLine.Location = New System.Drawing.Point(0, (pnlLines.Controls.Count * 26))

                            If ((pnlLines.Controls.Count) Mod 2) = 0 Then
                                objNewDisplayLine.BackColor = SystemColors.ControlLight
                            End If

                            pnlLines.Controls.Add(objNewDisplayLine)
                        End If
                    End If
                End If
            Next
            If Not (cmbAssetCodes.SelectedItem Is Nothing) Then
                ' Once the lines are built, the default rule, when chosen, is copied onto each
                ' line by item.
                For Each objDisplayLine In pnlLines.Controls
                    If Not cmbDefaultRule.SelectedItem Is Nothing Then
                        objDisplayLine.cmbRuleApplied.SelectedItem = cmbDefaultRule.SelectedItem
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The asset code decides which lines exist, so it triggers a full redraw rather than a
    ''' repricing.
    ''' </summary>
    Private Sub cmbAsset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAssetCodes.SelectedIndexChanged
        DrawLines()
    End Sub

    ''' <summary>
    ''' Holdings depend on the sale date, so a date change rebuilds the lines.
    ''' </summary>
    Private Sub dclSaleDate_DateChanged(ByVal dteDateValue As Date) Handles dclSaleDate.DateChanged
        DrawLines()
    End Sub

    ''' <summary>
    ''' A price change keeps the existing lines and only reprices them.
    ''' </summary>
    Private Sub cbxSalePrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSalePrice.TextChanged
        UpdateSalePriceOnAllLines()
    End Sub

    ''' <summary>
    ''' Sums units, total gain, taxable gain and non-taxable gain across every line into the bottom
    ''' boxes. btnAdd_Click later copies these boxes into the SaleRecord. Decimal places are copied
    ''' first so the total units box formats like the entry box.
    ''' </summary>
    Public Sub UpdateBottomTotals()
        Dim objSaleDisplayLine As SaleDisplayLine
        Dim decTaxableTotal As Decimal
        Dim decProfitTotal As Decimal
        Dim decNonTaxableTotal As Decimal
        Dim decTotalNumberOfUnitsSold As Decimal

        dtxTotalNumberOfUnitsToSell.DecimalPlaces = dtxNumberOfUnitsSold.DecimalPlaces

        For Each objSaleDisplayLine In pnlLines.Controls
            decTotalNumberOfUnitsSold = decTotalNumberOfUnitsSold + objSaleDisplayLine.NumberOfUnitsSold
            decProfitTotal = decProfitTotal + objSaleDisplayLine.ProfitTotal
            decTaxableTotal = decTaxableTotal + objSaleDisplayLine.TaxableGainLossAmount
            decNonTaxableTotal = decNonTaxableTotal + objSaleDisplayLine.NonTaxableGainLossAmount
        Next

        cbxProfitTotal.DecimalValue = decProfitTotal
        cbxNonTaxableTotal.DecimalValue = decNonTaxableTotal
        cbxTaxableTotal.DecimalValue = decTaxableTotal
        dtxTotalNumberOfUnitsToSell.Text = CStr(decTotalNumberOfUnitsSold)
    End Sub

    Private Sub cmbTaxTypeOnCost_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxTypeOnCost.SelectedIndexChanged
        TaxPaidOnUpdater()
    End Sub

    Private Sub ctxCostOfSale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxCostOfSale.TextChanged
        TaxPaidOnUpdater()
    End Sub

    ''' <summary>
    ''' Recomputes the tax on cost as cost × percentage / 100 without rounding, or sets it to zero
    ''' when "None" is chosen, then reprices the lines. Example: a cost of 20 at 10% gives 2.
    ''' </summary>
    Private Sub TaxPaidOnUpdater()
        Dim objConsumptionTax As ConsumptionTax
        Dim decTotalTaxToPay As Decimal

        If TypeOf cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
            objConsumptionTax = CType(cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
            decTotalTaxToPay = ctxCostOfSale.DecimalValue * (objConsumptionTax.Percentage / 100)
            ctxTaxAmountOnCost.DecimalValue = decTotalTaxToPay
        Else
            ctxTaxAmountOnCost.DecimalValue = 0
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
    ''' Works out one net unit price for the whole sale and writes it to every line. Only lines with
    ''' units allocated are recalculated through UpdateLine; the others just take the new price. A
    ''' zero unit count leaves every line unchanged. Text in the units box that is not numeric makes
    ''' CDec throw.
    ''' </summary>
    Private Sub UpdateSalePriceOnAllLines()
        Dim decSalePrice As Decimal
        Dim decCostCorrected As Decimal
        Dim objConsumptionTax As ConsumptionTax
        Dim objSaleDisplayLine As SaleDisplayLine

        decSalePrice = cbxSalePrice.DecimalValue * CDec(dtxNumberOfUnitsSold.Text)

        If TypeOf cmbTaxTypeOnCost.SelectedItem Is ConsumptionTax Then
            objConsumptionTax = CType(cmbTaxTypeOnCost.SelectedItem, ConsumptionTax)
        End If

        ' This branch is the same cost correction as in DrawLines: tax that cannot be claimed back
        ' raises the cost charged against the proceeds.
        If objConsumptionTax Is Nothing Then
            decCostCorrected = ctxCostOfSale.DecimalValue
        Else
            decCostCorrected = ctxCostOfSale.DecimalValue + (ctxTaxAmountOnCost.DecimalValue * ((100 - objConsumptionTax.InputCreditPercent) / 100))
        End If

        For Each objSaleDisplayLine In pnlLines.Controls
            If Not CDec(dtxNumberOfUnitsSold.Text) = 0 Then
                objSaleDisplayLine.SalePricePerUnit = (decSalePrice - decCostCorrected) / CDec(dtxNumberOfUnitsSold.Text)
                If Not objSaleDisplayLine.NumberOfUnitsSold = 0 Then
                    objSaleDisplayLine.UpdateLine()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the selected index onto each line's rule combo, which assumes that each line lists
    ''' its rules at the same positions, including the placeholder.
    ''' </summary>
    Private Sub cmbDefaultRule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDefaultRule.SelectedIndexChanged
        Dim objSaleDisplayLine As SaleDisplayLine

        If pnlLines.Controls.Count > 0 Then
            For Each objSaleDisplayLine In pnlLines.Controls
                objSaleDisplayLine.cmbRuleApplied.SelectedIndex = cmbDefaultRule.SelectedIndex
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in order, shows a message and returns False at the first failure. The unit
    ''' check must match exactly: lines summing to 90 against 100 entered, or to 110, both fail.
    ''' When both figures are zero the match passes, and the check for zero or fewer units then
    ''' catches it. The dates must be set, not in the future and inside the entity's period.
    ''' </summary>
    Private Function ValidateEntry() As Boolean
        Dim objSaleDisplayLine As SaleDisplayLine
        Dim objSaleDisplayLine2 As SaleDisplayLine
        Dim decTotalNumberOfUnitsSold As Decimal
        Dim decProfit As Decimal
        Dim decTaxableProfit As Decimal
        Dim decNonTaxableProfit As Decimal
        Dim strMessage As String
        Dim boolProcess As Boolean

        decTotalNumberOfUnitsSold = 0

        If cmbBankAccount.SelectedItem Is Nothing Then
            MessageBox.Show("Please select the bank account that will receive the proceeds of the sale.", "No bank account selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        For Each objSaleDisplayLine2 In pnlLines.Controls
            decTotalNumberOfUnitsSold = decTotalNumberOfUnitsSold + objSaleDisplayLine2.NumberOfUnitsSold
        Next

        If decTotalNumberOfUnitsSold < CDec(dtxNumberOfUnitsSold.Text) Then
            MessageBox.Show(dtxNumberOfUnitsSold.Text + " units have been designated for sale (shown near the top left)" + vbNewLine + "but only " + CStr(decTotalNumberOfUnitsSold) + " units have been allocated on the different lines in the middle of the screen." + vbNewLine + vbNewLine + "Please change the number of units to be sold or the allocations between the different lines on the screen.", "Mismatch of allocation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If decTotalNumberOfUnitsSold > CDec(dtxNumberOfUnitsSold.Text) Then
            MessageBox.Show(dtxNumberOfUnitsSold.Text + " units have been designated for sale (shown near the top left)" + vbNewLine + "but " + CStr(decTotalNumberOfUnitsSold) + " units have been allocated on the different lines in the middle of the screen." + vbNewLine + vbNewLine + "Please change the number of units to be sold or the allocations between the different lines on the screen.", "Mismatch of allocation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CDec(dtxNumberOfUnitsSold.Text) <= 0 Then
            MessageBox.Show("The number of units allocated for sale is less than or equal to zero." + vbNewLine + vbNewLine + "Please enter the number of units sold.", "Number of units sold is not valid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtxNumberOfUnitsSold.Select()
            Return False
        End If

        If dclSaleDate.DateValue = #12:00:00 AM# Then
            MessageBox.Show("Sale date is either blank or not a possible date." + vbNewLine + vbNewLine + "Please enter a sale date.", "Sale date not entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If dclSaleDate.DateValue > Today Then
            MessageBox.Show("The date of the sale may not be in the future." + vbNewLine + vbNewLine + "Please change sale date.", "Sale date in future", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If dclSaleDate.DateValue < GlobalValues.CurrentEntity.StartOfPeriod Then
            MessageBox.Show("The date of the sale entered is before the start of the current accounting period (" + GlobalValues.CurrentEntity.StartOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + ")." + vbNewLine + "Transactions may not be processed outside the current accounting period." + vbNewLine + vbNewLine + "Please change the sale date.", "Sale date before start date of accounting period", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End If

        If dclSaleDate.DateValue > GlobalValues.CurrentEntity.EndOfPeriod Then
            MessageBox.Show("The date of the sale entered is after the end of the current accounting period (" + GlobalValues.CurrentEntity.EndOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + ")." + vbNewLine + "Transactions may not be processed outside the current accounting period." + vbNewLine + vbNewLine + "Please change the sale date.", "Sale date after end date of accounting period", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End If

        If pnlLines.Controls.Count = 0 Then
            MessageBox.Show("There are no assets listed for sale.", "No assets listed", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End If

        ' Per-line checks apply only to lines with units allocated.
        For Each objSaleDisplayLine In pnlLines.Controls
            If CDec(objSaleDisplayLine.dtxNumberOfUnitsSoldOnLine.Text) > 0 Then
                decProfit = objSaleDisplayLine.ProfitTotal
                decTaxableProfit = objSaleDisplayLine.TaxableGainLossAmount
                decNonTaxableProfit = objSaleDisplayLine.NonTaxableGainLossAmount

                ' Compared at cents, so gain 100.004 against 60.00 + 40.00 passes, because both
                ' round to 100.00.
                If Not Math.Round(decProfit, 2) = Math.Round(decTaxableProfit + decNonTaxableProfit, 2) Then
                    MessageBox.Show("Profit / loss total for " + objSaleDisplayLine.lblAssetDisplay.Text + " (" + CStr(decProfit) + ") does not equal the sum of the taxable (" + CStr(decTaxableProfit) + ") and non taxable (" + CStr(decNonTaxableProfit) + ") amounts." + vbNewLine + vbNewLine + "This transaction cannot be processed.", "Profit / loss amount error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

                ' Colour warnings can be overridden; only a No answer stops validation.
                If objSaleDisplayLine.cbxCostBase.BackColor <> SystemColors.Window Then
                    boolProcess = MessageBox.Show("It looks like the cost base for " + objSaleDisplayLine.lblAssetDisplay.Text + " has been modified manually. This may introduce serious accounting errors." + vbNewLine + vbNewLine + "Are you sure you would like to use this modified cost base?", "Cost base modified manually", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No

                    If boolProcess Then Return False
                End If

                If objSaleDisplayLine.cbxTaxableTotal.BackColor <> SystemColors.Window Then
                    boolProcess = MessageBox.Show("It looks like the profit / loss taxable field for " + objSaleDisplayLine.lblAssetDisplay.Text + " has been modified manually, this may introduce serious accounting errors." + vbNewLine + vbNewLine + "Are you sure you would like to use this modified profit / loss taxable amount?", "Profit / loss taxable modified manually", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No

                    If boolProcess Then Return False
                End If

                If objSaleDisplayLine.cbxNonTaxableTotal.BackColor <> SystemColors.Window Then
                    boolProcess = MessageBox.Show("It looks like the profit / loss non taxable field for " + objSaleDisplayLine.lblAssetDisplay.Text + " has been modified manually, this may introduce serious accounting errors." + vbNewLine + vbNewLine + "Are you sure you would like to use this modified profit / loss non taxable amount?", "Profit / loss non taxable base modified manually", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No

                    If boolProcess Then Return False
                End If

                ' Any non-blank text returned for this asset and date is treated as a chronology
                ' error and blocks the sale.
                strMessage = FinancialAssetActivity.ValidationString(objSaleDisplayLine.AssetID, objSaleDisplayLine.lblAssetDisplay.Text, AssetClassNumber, Me.dclSaleDate.DateValue, "Sale")

                If strMessage.Trim.Length > 0 Then
                    MessageBox.Show(strMessage, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Shows a summary of the entered values and returns True only for Yes. The tax line shows
    ''' "None" or the chosen tax's text.
    ''' </summary>
    Private Function Confirm() As Boolean
        Dim strbConfirmation As New StringBuilder

        strbConfirmation.Append("Are you sure you would like to process the following sale?" + vbNewLine + vbNewLine)
        strbConfirmation.Append("Asset sold: " + cmbAssetCodes.SelectedItem.ToString + vbNewLine + vbNewLine)
        strbConfirmation.Append("Total number of units sold: " + dtxNumberOfUnitsSold.Text + vbNewLine)
        strbConfirmation.Append("Sale price per unit: " + cbxSalePrice.Text + vbNewLine)
        strbConfirmation.Append("Sale date: " + dclSaleDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + vbNewLine + vbNewLine)
        strbConfirmation.Append("Cost of sale (ex tax): " + ctxCostOfSale.Text + vbNewLine)
        strbConfirmation.Append("Tax on sale: " + cmbTaxTypeOnCost.SelectedItem.ToString + vbNewLine)
        strbConfirmation.Append("Tax amount: " + ctxTaxAmountOnCost.Text + vbNewLine + vbNewLine)
        strbConfirmation.Append("Total Profit / Loss: " + cbxProfitTotal.Text + vbNewLine)
        strbConfirmation.Append("Taxable Profit / Loss: " + cbxTaxableTotal.Text + vbNewLine)
        strbConfirmation.Append("Non Taxable Profit / Loss: " + cbxNonTaxableTotal.Text + vbNewLine + vbNewLine)
        strbConfirmation.Append("Proceeds from the sale will go to " + cmbBankAccount.SelectedItem.ToString() + vbNewLine + vbNewLine)
        strbConfirmation.Append("Are you sure you would like to continue and process this sale?")

        Return (MessageBox.Show(strbConfirmation.ToString, "Process?", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes
    End Function

    ''' <summary>
    ''' The handler is detached while the single code is selected, so DrawLines does not run before
    ''' the other fields are filled. Setting the sale date may still raise DateChanged and draw
    ''' lines early. The closing DrawLines call rebuilds them with the price, units, cost of sale
    ''' and default rule already in place.
    ''' </summary>
    Public Sub LoadImportTransaction()

        With Me
            .cmbAssetCodes.Items.Clear()
            .cmbAssetCodes.Items.Add(ObjImportTransaction.Code)
            RemoveHandler cmbAssetCodes.SelectedIndexChanged, AddressOf cmbAsset_SelectedIndexChanged
            .cmbAssetCodes.SelectedIndex = 0
            AddHandler cmbAssetCodes.SelectedIndexChanged, AddressOf cmbAsset_SelectedIndexChanged
            ' Quantity is stored as text and parsed again with CDec wherever it is used.
            .dtxNumberOfUnitsSold.Text = ObjImportTransaction.Quantity.ToString
            .cbxSalePrice.DecimalValue = ObjImportTransaction.Price
            .dclSaleDate.DateValue = ObjImportTransaction.TransactionDate
            .cmbDefaultRule.SelectedItem = ObjCapGainRule
            .cmbBankAccount.SelectedItem = ObjBankAccount
            .ctxCostOfSale.DecimalValue = ObjImportTransaction.Brokerage
            DrawLines()
        End With
    End Sub

    ''' <summary>
    ''' Only stores the import, rule and bank account; nothing reaches the controls until
    ''' LoadImportTransaction runs during Load, so this must be called before the form is shown.
    ''' </summary>
    Public Sub SetSelectedValues(ByVal ArgImportObj As TransactionImportExport, ByVal ArgCapRule As CapitalGainRule, ByVal ArgBank As BankAccount)
        Me.ObjBankAccount = ArgBank
        Me.ObjImportTransaction = ArgImportObj
        Me.ObjCapGainRule = ArgCapRule
    End Sub
End Class
