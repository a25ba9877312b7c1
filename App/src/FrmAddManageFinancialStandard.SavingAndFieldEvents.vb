Partial Public Class FrmAddManageFinancialStandard
    Inherits System.Windows.Forms.Form

#Region " Class Members "

    ' Finanical standard object being edited on.

#End Region

#Region " Methods "

    ''' <summary>
    ''' Creates a new instance of the financial standard asset extracted from the controls on the form.
    ''' </summary>
    Private Function CreateItem(ByVal argSkipValidation As Boolean) As FinancialStandard
        ' Validate the form and then exit if the form is not valid.
        If Not argSkipValidation AndAlso Not ValidateInformation() Then
            ' Nothing comes back only when validation is requested and fails. With
            ' argSkipValidation True, every field must already parse and the unit count must be
            ' non-zero, because the cost base per unit is the capitalised cost divided by it
            ' (1,050 over 100 units gives 10.50).
            Return Nothing
        End If

        ' Create an object to represent the financial asset.
        Dim objTempFinancialStandard As New FinancialStandard(AssetClassNumber, True)

        ' Record which asset class number is being used for this asset.
        ' This is done so that when the code is edited at a later date  
        ' we know to which asset class the asset belongs.
        objTempFinancialStandard.AssetClassNumber = AssetClassNumber

        ' Add the exchange, if it has been selected.
        If TypeOf cmbExchanges.SelectedItem Is Exchange Then
            objTempFinancialStandard.ExchangeID = (CType(cmbExchanges.SelectedItem, Exchange)).ID
            objTempFinancialStandard.Listed = True
        Else
            objTempFinancialStandard.ExchangeID = ""
            objTempFinancialStandard.Listed = False
        End If


        ' Add the GICS Code.
        If Not txtGics.Text.StartsWith("--") Then
            Dim strTemp As String
            ' The GICS text is expected as "code - description". The slice ends one character
            ' before the first hyphen, which drops the space in front of it, so "1234 - Example"
            ' gives IndexOf 5 and keeps "1234". Text with no hyphen, or with a hyphen as its first
            ' character, makes Substring throw.
            strTemp = txtGics.Text.Substring(0, txtGics.Text.IndexOf("-") - 1).Trim
            objTempFinancialStandard.GicsCode = strTemp
        Else
            objTempFinancialStandard.GicsCode = ""
        End If

        ' Add the purchase type.
        objTempFinancialStandard.PurchaseType = CType(System.Enum.Parse(GetType(FinancialStandardPurchaseType), cmbPurchaseType.SelectedItem), FinancialStandardPurchaseType)

        ' Add the Code, Name and Short Name
        objTempFinancialStandard.Code = txtCode.Text.Trim
        objTempFinancialStandard.Name = txtName.Text.Trim
        objTempFinancialStandard.ShortName = txtShortName.Text.Trim

        ' Add the Purchase Date.
        objTempFinancialStandard.PurchaseDate = dtePurchase.DateValue

        ' Add the Asset Allocation Table.
        objTempFinancialStandard.AssetAllocationTable.Clear()
        Dim objAssetAllocationUnit As AllocationPercentageLine
        For Each objAssetAllocationUnit In Me.pnlAssetAllocation.Controls
            ' Each percentage box must hold decimal text here. Nothing here checks that the lines
            ' add up to 100.
            objTempFinancialStandard.AssetAllocationTable.Add(New AssetAllocationUnit(objAssetAllocationUnit.lblAllocationCategoryName.Text, CDec(objAssetAllocationUnit.vtxPercentage.Text)))
        Next

        ' Add the Cost Per Unit.
        objTempFinancialStandard.CostPerUnit = Me.cbxCostPerUnit.DecimalValue

        ' Add the Number of Units Purchased
        objTempFinancialStandard.NumberOfUnitsPurchased = CDec(dtxNumberOfUnits.Text)

        ' Add the Tax ID on Purchase Amount
        If TypeOf cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            objTempFinancialStandard.TaxIDOnPurchaseAmount = (CType(cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax)).ID
        Else
            objTempFinancialStandard.TaxIDOnPurchaseAmount = ""
        End If

        ' Add the Tax Amount Paid on Purchase
        objTempFinancialStandard.TaxPaidOnPurchaseAmount = cbxTaxAmountOnPurchase.DecimalValue

        ' Add the Brokerage Fee
        objTempFinancialStandard.BrokerageFee = cbxBrokerage.DecimalValue

        ' Add the Tax ID on Brokerage
        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            objTempFinancialStandard.TaxIDOnBrokerage = (CType(cmbTaxOnBrokerage.SelectedItem, ConsumptionTax)).ID
        Else
            objTempFinancialStandard.TaxIDOnBrokerage = ""
        End If

        ' Add the Tax Amount Paid on Brokerage
        objTempFinancialStandard.TaxAmountPaidOnBrokerage = cbxTaxPaid.DecimalValue

        ' Add the Capitalised Cost Per Unit
        objTempFinancialStandard.CostBasePerUnit = cbxCapitalisedCost.DecimalValue / CType(dtxNumberOfUnits.Text, Decimal)

        ' Add the Total Capitalised Cost.
        objTempFinancialStandard.TotalPurchaseCost = cbxCapitalisedCost.DecimalValue

        ' Add the Ownership Record
        objTempFinancialStandard.OwnershipRecord.Add(objTempFinancialStandard.PurchaseDate, objTempFinancialStandard.NumberOfUnitsPurchased)

        ' Add the User Defined fields collection.
        Dim objUserDefinedDisplay As UserDefinedDisplay
        For Each objUserDefinedDisplay In pnlUserDefined.Controls
            objTempFinancialStandard.UserDefinedTable.Remove(objUserDefinedDisplay.lblKey)
            objTempFinancialStandard.UserDefinedTable.Add(objUserDefinedDisplay.lblKey.Text, objUserDefinedDisplay.txtValue.Text.Trim)
        Next


        ' Add the Ownership Table.
        objTempFinancialStandard.OwnershipTable = New Hashtable
        ' The table is rebuilt from the panel on every call, so investor lines that were removed
        ' do not carry over.
        Dim objOwnershipTableLine As OwnershipTableLine
        For Each objOwnershipTableLine In pnlOwnershipTable.Controls
            If objOwnershipTableLine.Tag Is Nothing Then
                MessageBox.Show("tag is nothing")
            End If
            ' Each line's Tag is cast to ManageInvestObjectBase and its ID becomes the key, so two
            ' lines for the same investor make Hashtable.Add throw on the duplicate key.
            objTempFinancialStandard.OwnershipTable.Add(CType(objOwnershipTableLine.Tag, ManageInvestObjectBase).ID, CDec(objOwnershipTableLine.dtxInvestorPercentage.Text))
        Next

        ' Add the appropriate attachmets.
        ctrAttachments.AttachItems(objTempFinancialStandard)

        ' Add Business Card Details
        If Not bclBroker.Card Is Nothing Then
            objTempFinancialStandard.BrokerID = bclBroker.Card.ID
        Else
            objTempFinancialStandard.BrokerID = ""
        End If

        If Not bclFundManager.Card Is Nothing Then
            objTempFinancialStandard.FundManagerID = bclFundManager.Card.ID
        Else
            objTempFinancialStandard.FundManagerID = ""
        End If

        If Not bclAdvisor.Card Is Nothing Then
            objTempFinancialStandard.AdvisorID = bclAdvisor.Card.ID
        Else
            objTempFinancialStandard.AdvisorID = ""
        End If

        ' Add the transaction type used.
        objTempFinancialStandard.TransactionGenerated = CType(System.Enum.Parse(GetType(TransactionType), cmbTransactionToGenerate.SelectedItem), TransactionType)

        ' Add the bank account used.
        If TypeOf cmbBankAccount.SelectedItem Is BankAccount Then
            ' There is no Else branch: with no bank account selected, BankAccountID keeps whatever
            ' the new FinancialStandard started with.
            objTempFinancialStandard.BankAccountID = (CType(cmbBankAccount.SelectedItem, BankAccount)).ID
        End If

        ' Return the created item.
        Return objTempFinancialStandard

    End Function

    ''' <summary>
    ''' Saves the form. In edit mode the asset is rebuilt from the controls under its old IdNo and
    ''' its account is renamed. If any purchase detail changed, the original purchase transaction is
    ''' reversed and the user is led to record a replacement. When the tab control is disabled, only
    ''' the entity file is saved, with no validation.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)

        ' Check whether the tab control is enabled.
        If Me.tbcMain.Enabled Then

            ' Validate
            If Not ValidateInformation() Then
                Exit Sub
            End If

            ' If we are in edit mode create a new object and then delete the old one.
            If Not Me.objCurrentAsset Is Nothing Then

                ' Set when any field that feeds the purchase transaction differs: code, date, cost
                ' per unit, units, either tax ID or amount, brokerage, bank account or transaction
                ' type. Name, short name, GICS, allocation, ownership and contacts can change
                ' without a reversal. Validation already ran above, so the comparison copy is
                ' built with it skipped.
                Dim blnDeleteOldTransaction As Boolean = False

                ' Determine if a fundamental (re-purchase condition has changed.
                Dim objTempNewAsset As FinancialStandard = CreateItem(True)

                ' Check to see if the new asset has different values to the old one.
                If Not objTempNewAsset.Code.Equals(objCurrentAsset.Code) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.PurchaseDate.Equals(objCurrentAsset.PurchaseDate) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.CostPerUnit.Equals(objCurrentAsset.CostPerUnit) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.NumberOfUnitsPurchased.Equals(objCurrentAsset.NumberOfUnitsPurchased) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.TaxIDOnPurchaseAmount.Equals(objCurrentAsset.TaxIDOnPurchaseAmount) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.TaxPaidOnPurchaseAmount.Equals(objCurrentAsset.TaxPaidOnPurchaseAmount) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.BrokerageFee.Equals(objCurrentAsset.BrokerageFee) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.TaxIDOnBrokerage.Equals(objCurrentAsset.TaxIDOnBrokerage) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.TaxAmountPaidOnBrokerage.Equals(objCurrentAsset.TaxAmountPaidOnBrokerage) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.BankAccountID.Equals(objCurrentAsset.BankAccountID) Then blnDeleteOldTransaction = True
                If Not objTempNewAsset.TransactionGenerated.Equals(objCurrentAsset.TransactionGenerated) Then blnDeleteOldTransaction = True

                ' Record the Old ID for updating the new object.
                Dim strOldCode As String = objCurrentAsset.IdNo
                ' Both values are taken before objCurrentAsset is replaced. The old purchase date
                ' is what locates the original transaction below, since the user may have changed
                ' the date.
                Dim dtePurchaseDate As DateTime = objCurrentAsset.PurchaseDate

                ' Replace the old asset object with the new one to be edited.
                objCurrentAsset = CreateItem(True)
                If objCurrentAsset Is Nothing Then Exit Sub
                objCurrentAsset.PurchaseDate = Me.dtePurchase.DateValue
                objCurrentAsset.IdNo = strOldCode

                ' Update the entity's collection.
                CurrentEntity.AssetCollection.Update(objCurrentAsset)

                ' Each purchase is treated as a new revaluation essentially.
                ' In this case the cost per unit entered for the purchase is the revaluation value.  It is assumed
                ' that the cost per unit has adjusted appriopriately and access to, or acknowledgment of this 
                ' has been given.
                ' This makes it apparent to the user in the 'purchase amount' that the value
                ' is entered as a cost per unit and hence is recorded as a revaluation value directly at purchase.  If
                ' you review the calculation made in the form there is a tax adjustment made which may confuse
                ' users, in this case they can excerise the revaluation module to explicity adust the revalation
                ' value separate from any tax adjustments that have been calculated for you.
                ObjCurrentAsset.RevaluationCollection.AssetID = objCurrentAsset.ID
                ' The purchase itself is recorded as a revaluation on the purchase date at the
                ' entered cost per unit, which excludes brokerage and tax.
                ObjCurrentAsset.RevaluationCollection.AddRevaluation(New Revaluation(objCurrentAsset.PurchaseDate, objCurrentAsset, cbxCostPerUnit.DecimalValue, Nothing))

                ' The account number is listed so we must change it.                    
                Dim strNewAccountNumber As String
                ' The account number is the asset class's GL account, then " - ", then the asset
                ' ID. A class account "1200" and asset ID "A7" give "1200 - A7".
                strNewAccountNumber = CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).GLAccountNumber & " - " & objCurrentAsset.ID
                objCurrentAsset.AccountNumber = strNewAccountNumber

                ' Update the account appropriately.
                Dim objTempAccount As Account = CurrentEntity.AccountCollection.GetAccount(objCurrentAsset.AccountNumber)
                If Not objTempAccount Is Nothing Then objTempAccount.Name = objCurrentAsset.ToString
                ' The account is renamed after the asset's ToString. The asset update that follows
                ' stores the account number set above.
                CurrentEntity.AccountCollection.Update(objTempAccount)

                ' Update the asset in the collection.
                CurrentEntity.AssetCollection.Update(objCurrentAsset)

                ' Sync the opening balance if it has been posted against this item.
                Dim strOpeningBalanceID As String = ""

                ' loop through and find transaction containing the debit line.
                For Each objTempTransaction As Transaction In CurrentEntity.TransactionCollection.Items
                    ' Only transactions that are not reversed, are dated on the old purchase date
                    ' and debit the asset's account count here. Exit For leaves only the line
                    ' loop, so when several transactions match, the last one in the collection
                    ' wins. When none match, the ID stays empty and the lookup below is made with
                    ' an empty ID.
                    If objTempTransaction.DateMarked = dtePurchaseDate AndAlso Not objTempTransaction.Reversed Then
                        For Each objTempLineItem As LineItem In objTempTransaction.LineItems.Items
                            If objTempLineItem.AccountNumber = objCurrentAsset.AccountNumber AndAlso objTempLineItem.LineItemType = LineItemType.Debit Then
                                strOpeningBalanceID = objTempTransaction.ID
                                Exit For
                            End If
                        Next
                    End If
                Next

                ' If a fundamental purchase detail changes, there is no point in updating the opening balance
                ' entered in this asset. It should just be regenerated.
                If blnDeleteOldTransaction Then

                    ' See if we have a transaction which we can reverse.
                    Dim objTempTransaction As Transaction = CType(CurrentEntity.TransactionCollection.GetObjectById(strOpeningBalanceID), Transaction)
                    ' Reversal is attempted only for a transaction that is neither reversed nor an
                    ' opening balance. Every other outcome leaves the ledger to the user and says
                    ' so.
                    If Not objTempTransaction Is Nothing Then
                        If objTempTransaction.Reversed Then
                            MessageBox.Show("The orignial purchase transaction for the asset (" & objTempTransaction.ID & ") appears to have been reversed." & ControlChars.NewLine & ControlChars.NewLine & "Automatic reversal will not be processed at this time.", "Transaction already reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf objTempTransaction.Type = TransactionType.OpeningBalance Then
                            ' Opening balance transactions can hold lines for other assets, so
                            ' reversing one here would disturb those assets as well.
                            MessageBox.Show("The transaction created for this asset was an opening balance." & ControlChars.NewLine & "Because these transactions may contain entries for other assets they are not reversed automatically." & ControlChars.NewLine & ControlChars.NewLine & "Please reverse or modify transaction " & objTempTransaction.ID & " manually.", "Opening Balance modification", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            ' Attempt to get the divindend tag id.
                            ' Attempt to reverse the transaction.
                            Dim DividendTagID As String = objTempTransaction.DividendTagID
                            ' The dividend tag was read before reversing, because it is needed
                            ' afterwards to remove the dividend or distribution tied to the old
                            ' purchase.
                            If objTempTransaction.Reverse(True) Then
                                MessageBox.Show("The original purchase transaction for this asset has been reversed.", "Reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                ' If the asset's purchase date this period, prompt the user 
                                ' to enter a new transaction since the original purchase was
                                ' reversed and so the asset now has a zero balance.
                                If dtePurchase.DateValue >= CurrentEntity.StartOfPeriod AndAlso dtePurchase.DateValue < CurrentEntity.EndOfPeriod Then

                                    ' Generate a new purchase transaction as the original was reversed.
                                    Dim NewPurchaseTransactionType As FinancialStandardPurchaseType = CType([Enum].Parse(GetType(FinancialStandardPurchaseType), cmbPurchaseType.SelectedItem), FinancialStandardPurchaseType)

                                    ' Reached only for purchase dates from the period start up to,
                                    ' but not including, the period end; other dates go to the
                                    ' opening balance prompt instead. The purchase type is read
                                    ' from the combo again, as in CreateItem.
                                    Select Case NewPurchaseTransactionType

                                        Case FinancialStandardPurchaseType.NewPurchase

                                            ' Set the type of bank account to be setting.
                                            Dim NewTransactionType As TransactionType = TransactionType.GeneralJournal

                                            ' The transaction combo holds TransactionType values.
                                            ' Any selection other than CashPayment gives a general
                                            ' journal.
                                            If cmbTransactionToGenerate.SelectedItem.ToString.Equals("CashPayment") Then NewTransactionType = TransactionType.CashPayment

                                            ' Create the transaction.
                                            Try
                                                ' Any exception here, including a failed cast of the
                                                ' bank account selection, is shown to the user, and
                                                ' the method still goes on to save the entity.
                                                AssetPurchaseHelper.CreatePurchaseTransaction(NewTransactionType, objCurrentAsset, CType(cmbBankAccount.SelectedItem, BankAccount), True)
                                            Catch ex As Exception
                                                MessageBox.Show(ex.ToString)
                                            End Try

                                        ' This covers dividend and distribution reinvestment; the
                                        ' branch below picks which one the dividend screen
                                        ' records.
                                        Case Else
                                            ' Open the frmDividend form to record a new reinvestment transaction.
                                            ' Show the dividend reinvestment screen.
                                            MessageBox.Show("You will now be shown an entry screen to enter the details of this reinvestment.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                            ' Remove the old dividend or distribution if necessary.
                                            If Not DividendTagID Is Nothing AndAlso DividendTagID <> String.Empty Then
                                                ' The dividend or distribution tied to the reversed
                                                ' purchase is removed, so the reinvestment screen
                                                ' records a fresh one instead of leaving the old
                                                ' amount alongside it.
                                                CurrentEntity.DividendCollection.Remove(CurrentEntity.DividendCollection.GetObjectById(DividendTagID))
                                            End If

                                            ' Instantiate the form.
                                            Dim objFrmDividend As New FrmDividend

                                            ' Set the form details.
                                            If NewPurchaseTransactionType = FinancialStandardPurchaseType.DividendReinvestment Then
                                                objFrmDividend.DividendDistribution = DividendDistributionType.Dividend
                                            Else
                                                objFrmDividend.DividendDistribution = DividendDistributionType.Distribution
                                            End If

                                            ' All details here.
                                            objFrmDividend.Date = dtePurchase.DateValue
                                            ' The account number and asset ID tie the reinvestment
                                            ' entry to this asset's account.
                                            objFrmDividend.AssetAccountNumber = objCurrentAsset.AccountNumber
                                            objFrmDividend.DefaultAssetClassNumber = Me.AssetClassNumber
                                            objFrmDividend.IsReinvestment = True
                                            objFrmDividend.DefaultAssetID = objCurrentAsset.ID

                                            ' Set the instructions.
                                            objFrmDividend.lblInfoLabel.Text = "Please allocate " & cbxCapitalisedCost.Text & " for this " & objFrmDividend.DividendDistribution.ToString & " reinvestment."

                                            ' Finally, show it.
                                            Dim frmResults As DialogResult = objFrmDividend.ShowDialog

                                            ' If it was not a yes then ask the user if they would like to change application.
                                            If frmResults <> Windows.Forms.DialogResult.Yes Then

                                                ' Check if we should delete the value.
                                                If MessageBox.Show("No details for this " & objFrmDividend.DividendDistribution.ToString & " reinvestment have been entered." & ControlChars.NewLine & ControlChars.NewLine & "Please ensure that you record at least some details. If you provide details, they can be edited later, but failing to record a " & objFrmDividend.DividendDistribution.ToString & " will leave the asset's account with a zero balance." & ControlChars.NewLine & ControlChars.NewLine & "Would you like to go back to the " & objFrmDividend.DividendDistribution.ToString & " screen to record the details?", "Please try again", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then


                                                    ' The second chance is offered only once. Declining
                                                    ' again, or closing the screen without Yes, leaves
                                                    ' no purchase entry posted for the asset.
                                                    If objFrmDividend.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                                                        ' Inform the user that no transaction entry was entered.
                                                        MessageBox.Show("No transaction has been posted for this reinvestment.", "No transaction", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                    End If

                                                End If

                                            End If

                                    End Select

                                Else
                                    ' Otherwise, prompt the user to generate new opening balances for the assets 
                                    ' if the original transaction was reversed.
                                    If MessageBox.Show("Would you like to create new Opening Balances for this Asset now?", "Historical Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                        ' Purchases dated outside the current period are handled
                                        ' through opening balances. The form's MdiParent must be a
                                        ' FrmMain for this cast.
                                        CType(Me.MdiParent, FrmMain).ShowChild(New FrmOpeningBalances)
                                    End If
                                End If

                                ' The automatic update failed.
                            Else
                                MessageBox.Show("The original purchase transaction for this asset (" & objTempTransaction.ID & ") could not be reversed automatically." & ControlChars.NewLine & ControlChars.NewLine & "Please reverse or update this transaction manually.", "Automatic reversal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If

                        End If

                        ' If no transaction found.
                    Else
                        MessageBox.Show("The transaction generated at the time of this asset's purchase could not be identified." & ControlChars.NewLine & "(It may have been an opening balance for a historical purchase, which can affect other assets and cannot be modified automatically.)" & ControlChars.NewLine & ControlChars.NewLine & "Please adjust or reverse the transaction manually.", "Purchase transaction not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                End If

                ' Add the appropriate attachments.
                ctrAttachments.AttachItems(objCurrentAsset)

                ' Update the tree.
                ClearControls(tbcMain)
                ' With BlnDrawTree False the controls are still cleared, but the tree is not
                ' redrawn and the mode stays as it was.
                If BlnDrawTree Then
                    DrawTree()
                    Mode = FormMode.View
                End If
            End If

            ' Save entity.
            Controller.SaveCurrentEntity(False)

            ' Inform the user that the new fund has been successfully added.
            MessageBox.Show("Financial asset successfully saved.", "Save Financial Asset", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Form state and selection are cleared after every save, whichever branch ran.
            FormState = Nothing
            SelectedNode = Nothing
        Else
            ' Save entity.
            Controller.SaveCurrentEntity(False)

            ' Inform the user that the entity file has been saved.
            MessageBox.Show("Entity file has been updated and saved.", "Save Entity", MessageBoxButtons.OK, MessageBoxIcon.Information)

            FormState = Nothing
            SelectedNode = Nothing
        End If


    End Sub


#End Region

#Region " Event Methods "


    Private Sub lnkBrowseLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowseCode.LinkClicked
        Dim frmShareCodePicker As New FrmShareCodePicker

        ' Set the default value of the exchange in the picker.
        If TypeOf cmbExchanges.SelectedItem Is Exchange Then
            frmShareCodePicker.InitialExchangeSuffix = CType(cmbExchanges.SelectedItem, Exchange).Suffix
            frmShareCodePicker.InitialExchangeName = CType(cmbExchanges.SelectedItem, Exchange).Name
        End If

        ' Display the form and add a share.
        If frmShareCodePicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Code, name and short name all take the picked node's text, so the picker must return
            ' OK with a node selected.
            txtCode.Text = frmShareCodePicker.trvCodes.SelectedNode.Text
            txtName.Text = frmShareCodePicker.trvCodes.SelectedNode.Text
            txtShortName.Text = frmShareCodePicker.trvCodes.SelectedNode.Text

            ' The exchange chosen in the picker replaces the one on this form, and the user is
            ' told when the two differ.
            If Not cmbExchanges.SelectedItem.Equals(frmShareCodePicker.cmbExchanges.SelectedItem) Then
                cmbExchanges.SelectedItem = frmShareCodePicker.cmbExchanges.SelectedItem
                MessageBox.Show("You have chosen a different exchange, the selection has been updated.", "Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
    End Sub

    Private Sub cmbExhanges_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExchanges.SelectedIndexChanged
        ' Code browsing is offered for every entry except the first one in the list.
        If Me.cmbExchanges.SelectedIndex = 0 Then
            Me.lnkBrowseCode.Visible = False
        Else
            Me.lnkBrowseCode.Visible = True
        End If
    End Sub

    Private Sub lnkClearGICS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearGICS.LinkClicked
        ' "-- None --" is the sentinel that CreateItem recognises by its leading "--" and saves as
        ' an empty GICS code. Typed or picked text must not start that way.
        txtGics.Text = "-- None --"
        txtGICS.Tag = Nothing
    End Sub

    Private Sub lnkBrowseGICS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowseGICS.LinkClicked
        Dim frmGICSPicker As New FrmGICSPicker

        ' Display the form and add a share.
        If frmGICSPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The node text must follow the "code - description" shape that CreateItem slices.
            txtGics.Text = frmGICSPicker.trvGICS.SelectedNode.Text
            txtGics.Tag = frmGICSPicker.trvGICS.SelectedNode.Tag
        End If
    End Sub

    Private Sub AllocationChaged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim decTempAllocation As Decimal = 0
        For Each objTempLine As AllocationPercentageLine In Me.pnlAssetAllocation.Controls
            Try
                ' An entry that does not parse is reset to "0.00" and adds nothing to the total.
                ' The total is shown as it stands and may differ from 100.
                decTempAllocation += CDec(objTempLine.vtxPercentage.Text)
            Catch ex As Exception
                ' Set to a zero
                objTempLine.vtxPercentage.Text = "0.00"
            End Try
        Next

        ' Set the value accordingly.
        txtTotal.Text = decTempAllocation
    End Sub

    Private Sub txtShortName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShortName.TextChanged
        UpdateDisplayedAs()
    End Sub

    Private Sub dtePurchase_DateChanged(ByVal dteDateValue As System.DateTime) Handles dtePurchase.DateChanged
        UpdateDisplayedAs()

        ' Only in Add mode does this apply: a purchase dated before the period start gets no bank
        ' account or transaction choice, in line with the opening balance route SaveChanges uses
        ' for historical purchases. In other modes the visibility is left unchanged.
        If Mode = FormMode.Add Then
            If dtePurchase.DateValue < CurrentEntity.StartOfPeriod Then
                cmbBankAccount.Visible = False
                cmbTransactionToGenerate.Visible = False
                lblTrans.Visible = False
                lblBank.Visible = False
            Else
                cmbBankAccount.Visible = True
                cmbTransactionToGenerate.Visible = True
                lblTrans.Visible = True
                lblBank.Visible = True
            End If
        End If
    End Sub

    Private Sub UpdateDisplayedAs()
        ' #12:00:00 AM# is a date literal with only a time, which is 1 January 0001 at midnight,
        ' and it is treated here as no date. A short name "abc" plus a date gives "ABC @ "
        ' followed by the date in the entity culture's short date pattern.
        If Not dtePurchase.DateValue = #12:00:00 AM# AndAlso txtShortName.Text.Trim.Length > 0 Then
            txtDisplayedAs.Text = txtShortName.Text.Trim.ToUpper & " @ " & dtePurchase.DateValue.ToString("d", CurrentEntity.CultureInfo)
        Else
            txtDisplayedAs.Text = ""
        End If
    End Sub

    Private Sub cmbTaxOnBrokerage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxOnBrokerage.SelectedIndexChanged

        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            Dim objTempTax As ConsumptionTax = cmbTaxOnBrokerage.SelectedItem
            ' Brokerage tax is the brokerage times the tax rate, so 50.00 at 10% gives 5.00.
            ' cbxBrokerage_TextChanged repeats this, so a change to either the tax or the
            ' brokerage updates the tax paid.
            cbxTaxPaid.DecimalValue = Me.cbxBrokerage.DecimalValue * (objTempTax.Percentage / 100)
        Else
            cbxTaxPaid.DecimalValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Capitalised cost is |units| x cost per unit, plus brokerage, plus the non-creditable part of
    ''' both taxes, carrying the sign of the unit count. Example: 100 units at 10.00 is 1,000.00.
    ''' Add 50.00 brokerage, then 100.00 purchase tax at 100% input credit (adds 0.00), then 5.00
    ''' brokerage tax at 50% credit (adds 2.50), giving 1,052.50. With -100 units the result is
    ''' -1,052.50. The units text must parse as a decimal.
    ''' </summary>
    Private Sub CapitalisedCostUpdater(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim decCapitalisedCost As Decimal = 0

        ' Add the total purchase cost.
        decCapitalisedCost += Me.cbxCostPerUnit.DecimalValue * Math.Abs(CDec(dtxNumberOfUnits.Text))

        ' Add the total brokerage.
        decCapitalisedCost += Me.cbxBrokerage.DecimalValue

        ' Add the TOTAL Tax Paid on purchase.
        Dim decTaxAmount As Decimal = 0
        If TypeOf Me.cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            ' Remove the input credit for the tax on purchase value.
            Dim objConsumptionTax As ConsumptionTax = CType(Me.cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax)
            ' Only the share of tax not recovered as an input credit is capitalised. With no tax
            ' selected, the whole amount entered is added.
            decTaxAmount += Me.cbxTaxAmountOnPurchase.DecimalValue * ((100 - objConsumptionTax.InputCreditPercent) / 100)
        Else
            decTaxAmount += Me.cbxTaxAmountOnPurchase.DecimalValue
        End If

        If TypeOf Me.cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            ' Remove the input credit for the tax on brokerage value.
            Dim objConsumptionTax As ConsumptionTax = CType(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax)
            decTaxAmount += Me.cbxTaxPaid.DecimalValue * ((100 - objConsumptionTax.InputCreditPercent) / 100)
        Else
            decTaxAmount += Me.cbxTaxPaid.DecimalValue
        End If

        decCapitalisedCost += decTaxAmount

        ' Adjust for negative asset.
        If CDec(dtxNumberOfUnits.Text) < 0 Then
            ' Units are taken as absolute values above, so the sign is applied once here to the
            ' whole total, including brokerage and tax.
            decCapitalisedCost = -decCapitalisedCost
        End If

        ' Set the value accordingly.
        Me.cbxCapitalisedCost.DecimalValue = decCapitalisedCost

    End Sub


    Private Sub cbxBrokerage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxBrokerage.TextChanged
        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            Dim objTempTax As ConsumptionTax = cmbTaxOnBrokerage.SelectedItem
            ' Kept identical to cmbTaxOnBrokerage_SelectedIndexChanged so both triggers give the
            ' same tax.
            cbxTaxPaid.DecimalValue = Me.cbxBrokerage.DecimalValue * (objTempTax.Percentage / 100)
        Else
            cbxTaxPaid.DecimalValue = 0
        End If
    End Sub

    Private Sub OwnershipTableChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim decTempOwnership As Decimal = 0
        For Each objTempLine As OwnershipTableLine In Me.pnlOwnershipTable.Controls
            ' Every percentage must parse as a decimal; unlike the allocation total, an
            ' unparseable entry is not reset.
            decTempOwnership += CDec(objTempLine.dtxInvestorPercentage.Text)
        Next

        ' Set the value accordingly.
        txtOwnershipTableTotal.Text = decTempOwnership
    End Sub

    Private Sub cbxCostPerUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCostPerUnit.TextChanged
        TaxPaidOnPurchaseUpdater()
    End Sub

    Private Sub dtxNumberOfUnits_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxNumberOfUnits.TextChanged
        TaxPaidOnPurchaseUpdater()
    End Sub

    Private Sub cmbTaxOnPurchasePrice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxOnPurchasePrice.SelectedIndexChanged
        TaxPaidOnPurchaseUpdater()
    End Sub

    ''' <summary>
    ''' Purchase tax is |units| x cost per unit x tax rate, so 100 units at 10.00 with 10% gives
    ''' 100.00. It always ends by recalculating the capitalised cost, which keeps both figures
    ''' current for the three handlers above.
    ''' </summary>
    Private Sub TaxPaidOnPurchaseUpdater()
        If TypeOf cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            Dim decTaxPaid As Decimal

            ' Get the consumption tax selected for the purchase price.
            Dim objConsumptionTax As ConsumptionTax = CType(Me.cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax)

            ' calculate the GST component of the purchase, the tax fraction.
            decTaxPaid = Math.Abs(CType(dtxNumberOfUnits.Text, Decimal)) * Me.cbxCostPerUnit.DecimalValue * (objConsumptionTax.Percentage / 100)

            ' set the TaxPaid value
            cbxTaxAmountOnPurchase.DecimalValue = decTaxPaid

        Else
            Me.cbxTaxAmountOnPurchase.DecimalValue = 0
        End If

        ' Update the relevant capitalised cost.
        CapitalisedCostUpdater(Nothing, Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' This applies only in Add mode with an exchange selected. A known code, matched upper-cased,
    ''' fills name and short name with the code as typed. Any other code clears both, wiping names
    ''' the user had entered.
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged

        ' Check whether we should update the details.
        If Mode = FormMode.Add AndAlso TypeOf cmbExchanges.SelectedItem Is Exchange Then

            ' Cast to Type Exchange.
            Dim objExchange As Exchange = CType(Me.cmbExchanges.SelectedItem, Exchange)

            ' Check whether a known code.
            If objExchange.KnownCodes.Contains(txtCode.Text.ToUpper) Then

                ' Check if we have this code on the sharelist.
                txtName.Text = txtCode.Text
                txtShortName.Text = txtCode.Text

            Else
                txtName.Text = ""
                txtShortName.Text = ""

            End If
        End If

    End Sub


#Region " Short positions, more units, chart and exchange links "

    Private Sub btnCloseShortPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseShortPosition.Click
        ' The button is shown only while a short position is displayed, so objCurrentAsset is set.
        Dim FrmCloseShortPosn As FrmCloseShortPosition = New FrmCloseShortPosition(Me.objCurrentAsset.ID)
        If FrmCloseShortPosn.ShowDialog = Windows.Forms.DialogResult.OK Then
            Mode = FormMode.View
        End If
    End Sub

    Private Sub lnkCloseShortPosition_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCloseShortPosition.LinkClicked
        btnCloseShortPosition_Click(Nothing, Nothing)
    End Sub

    Private Sub btnCloseShortPosition_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseShortPosition.VisibleChanged
        ' The closings group is shown and hidden together with the close button.
        grpShortPositionClosings.Visible = btnCloseShortPosition.Visible
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim FX As FrmForeignExchange = New FrmForeignExchange
        ' The exchange form is shown modelessly, so this form stays usable while it is open.
        FX.Show()
    End Sub

    ''' <summary>
    ''' Starts a new purchase of the shown asset's code: the form goes to Add mode with the exchange,
    ''' code and names of the shown asset filled in. Unsaved edits of the shown asset are offered for
    ''' saving first.
    ''' </summary>
    Private Sub LnkAddMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkAddMore.LinkClicked
        If objCurrentAsset IsNot Nothing Then
            ' Saving clears objCurrentAsset, so the shown asset is kept here.
            Dim objShownAsset As FinancialStandard = objCurrentAsset
            If Not FormState Is Nothing Then
                If Not FormState.Equals(Utilities.ControlState(tbcMain)) Then
                    Dim ReturnValue As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbNewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                    If ReturnValue = Windows.Forms.DialogResult.Yes Then
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        If ValidateInformation() Then
                            SaveChanges(True)
                        Else
                            AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                            Exit Sub
                        End If
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    ElseIf ReturnValue = Windows.Forms.DialogResult.No Then
                        FormState = Nothing
                    ElseIf ReturnValue = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If

            txtOwnershipTableTotal.Text = Utilities.FormatNumber(0, 2, True)
            Mode = FormMode.Add
            tbcMain.SelectedIndex = 0

            Dim CurrentExchange As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(objShownAsset.ExchangeID)
            If CurrentExchange IsNot Nothing Then
                cmbExchanges.SelectedItem = CurrentExchange
            Else
                cmbExchanges.SelectedIndex = 0
            End If
            txtCode.Text = objShownAsset.Code
            txtName.Text = objShownAsset.Name
            txtShortName.Text = objShownAsset.ShortName
            objCurrentAsset = Nothing
            LoadAssetAllocationsTable()
            LoadOwnershipTable()
        End If

        FormState = Utilities.ControlState(tbcMain)
        SelectedNode = Nothing
    End Sub

    Private Sub cbxTaxAmountOnPurchase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTaxAmountOnPurchase.TextChanged
        ' A tax amount typed in by hand changes the capitalised cost as well.
        CapitalisedCostUpdater(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Draws the shown asset's market value per unit (left axis) and the number of units held
    ''' (right axis) for every day from the chart's start date to its end date, from the asset's
    ''' own revaluations and holdings.
    ''' </summary>
    Private Sub btnDrawChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrawChart.Click
        If objCurrentAsset Is Nothing Then
            MessageBox.Show("Please select an asset to chart.", "No asset selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf dclChartStartDate.DateValue = Date.MinValue OrElse dclChartEndDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter both a start date and an end date for the chart.", "No date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf dclChartStartDate.DateValue >= dclChartEndDate.DateValue Then
            MessageBox.Show("The start date must be before the end date.", "Invalid date sequence", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            lblChartLoadingInfo.Text = "Loading chart, please wait..."
            lblChartLoadingInfo.Visible = True
            Application.DoEvents()

            Dim dteStart As Date = dclChartStartDate.DateValue.Date
            Dim intDays As Integer = CInt(dclChartEndDate.DateValue.Date.Subtract(dteStart).TotalDays) + 1
            chtStockPriceAndHolding.Data.Clear()
            chtStockPriceAndHolding.Data.Series = 2
            chtStockPriceAndHolding.Data.Points = intDays
            For intDay As Integer = 0 To intDays - 1
                Dim dteDay As Date = dteStart.AddDays(intDay)
                Dim objValue As Revaluation = objCurrentAsset.GetValueOn(dteDay)
                If objValue IsNot Nothing Then chtStockPriceAndHolding.Data.Y(0, intDay) = CDbl(objValue.NewValue)
                chtStockPriceAndHolding.Data.Y(1, intDay) = CDbl(objCurrentAsset.NumberOfUnitsOwned(dteDay))
                chtStockPriceAndHolding.Data.Labels(intDay) = Utilities.FormatDateAsString(dteDay)
            Next
            chtStockPriceAndHolding.Series(0).Text = "Market Value per Unit"
            chtStockPriceAndHolding.Series(1).Text = "Number of Units Held"

            lblChartLoadingInfo.Visible = False
            chtStockPriceAndHolding.Visible = True
        End If
    End Sub

#End Region

End Class
