' Saves an edited financial derivative, keeps the form's dependent fields in step as the user
' types, and draws option payoff charts. SaveChanges rebuilds the asset from the form through
' CreateItem and compares it with the stored asset. If any compared field changed, it reverses the
' transaction first posted for the asset and posts a replacement through
' DerivativeTransactionHelper. The field handlers recompute totals, taxes, the display name,
' labels and the list of transaction types. The Take/Write and Put/Call choices are copied into
' the chart tab, where ChartMaker.GetChartValues supplies the points, breakeven and axis limits
' that DrawNewChart and AddToExistingChart plot.
Imports System.Drawing.Drawing2D
Imports DravoTec.WinForms

Partial Public Class FrmAddManageFinancialDerivative
    Inherits System.Windows.Forms.Form

#Region " Save Changes "
    ''' <summary>
    ''' With tbpMain disabled nothing is being edited, so only the entity file is saved. Otherwise
    ''' nothing happens unless validation passes and an asset is loaded. BlnDrawTree = False keeps
    ''' the tree and the form mode as they are, for callers that redraw themselves.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)
        If Me.tbpMain.Enabled = True Then
            If Me.ValidateInformation() = True Then
                If Not Me.objCurrentAsset Is Nothing Then
                    ' Becomes True when any field that feeds the posted transaction differs
                    ' between the form and the stored asset. Example: changing the premium from
                    ' 200.00 to 250.00 sets it. Fields not compared here, such as the market value
                    ' per contract, change the asset without any reposting.
                    Dim BlnRecomputeCapMovements As Boolean = False
                    ' A fresh object built from the form's current values, used only for
                    ' comparison; the stored objCurrentAsset still holds the values saved before
                    ' this edit.
                    Dim objItem As FinancialDerivative = Me.CreateItem
                    If objItem.DerivativeAction.Equals(Me.objCurrentAsset.DerivativeAction) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.Code.Equals(Me.objCurrentAsset.Code) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.DateTakenOrWritten.Equals(Me.objCurrentAsset.DateTakenOrWritten) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.PremiumPaidOrReceived.Equals(Me.objCurrentAsset.PremiumPaidOrReceived) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.TaxIdOnPremiumPaidOrReceived.Equals(Me.objCurrentAsset.TaxIdOnPremiumPaidOrReceived) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.TaxAmountOnPremiumPaidOrReceived.Equals(Me.objCurrentAsset.TaxAmountOnPremiumPaidOrReceived) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.BrokerageFee.Equals(Me.objCurrentAsset.BrokerageFee) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.TaxIDOnBrokerage.Equals(Me.objCurrentAsset.TaxIDOnBrokerage) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.TaxAmountPaidOnBrokerage.Equals(Me.objCurrentAsset.TaxAmountPaidOnBrokerage) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.IncomeAccountNumberUsed.Equals(Me.objCurrentAsset.IncomeAccountNumberUsed) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.TransactionGenerated.Equals(Me.objCurrentAsset.TransactionGenerated) = False Then
                        BlnRecomputeCapMovements = True
                    End If
                    If objItem.BankAccountID.Equals(Me.objCurrentAsset.BankAccountID) = False Then
                        BlnRecomputeCapMovements = True
                    End If

                    ' The old ID is kept so the rebuilt object replaces the same stored asset. The
                    ' old date is kept because the original transaction is dated with it, and the
                    ' search below needs it after objCurrentAsset has been replaced.
                    Dim strOldID As String = Me.objCurrentAsset.IdNo
                    Dim dteOldDate As Date = Me.objCurrentAsset.DateTakenOrWritten
                    ' A second object is built from the form to become the current asset; the
                    ' comparison copy above is discarded.
                    Me.objCurrentAsset = Me.CreateItem
                    Me.objCurrentAsset.IdNo = strOldID
                    ' Ties the new revaluation collection to this asset's ID before the opening
                    ' revaluation is added.
                    Me.objCurrentAsset.RevaluationCollection.AssetID = Me.objCurrentAsset.ID
                    ' Either action starts the revaluation history with one entry at the date
                    ' taken or written, valued at the market value per contract.
                    If Me.objCurrentAsset.DerivativeAction = DerivativeAction.Take Then
                        Me.objCurrentAsset.RevaluationCollection.AddRevaluation(New Revaluation(Me.objCurrentAsset.DateTakenOrWritten, Me.objCurrentAsset, Me.objCurrentAsset.MarketValuePerContract, Nothing))
                    Else
                        Me.objCurrentAsset.RevaluationCollection.AddRevaluation(New Revaluation(Me.objCurrentAsset.DateTakenOrWritten, Me.objCurrentAsset, Me.objCurrentAsset.MarketValuePerContract, Nothing))
                    End If

                    ' The combo holds a "-- Select --" placeholder followed by TransactionType
                    ' values, so the chosen item's text is parsed back into the enum by name.
                    Me.objCurrentAsset.TransactionGenerated = CType([Enum].Parse(GetType(TransactionType), Me.cmbTransactionToGenerate.SelectedItem), TransactionType)
                    Me.objCurrentAsset.BankAccountID = DirectCast(Me.cmbBankAccountToUse.SelectedItem, BankAccount).ID
                    ' The asset is written to the entity's asset collection before any reversal or
                    ' repost, so it is kept even if the steps below fail.
                    GlobalValues.CurrentEntity.AssetCollection.Update(Me.objCurrentAsset)

                    If BlnRecomputeCapMovements = True Then
                        ' Stays empty unless a matching transaction is found; the Nothing check
                        ' below handles the case of no match.
                        Dim strPurchaseTransactionID As String = ""
                        ' The original posting is taken to be a non-reversed transaction dated on
                        ' the old date with a debit line on the asset's account. Exit For leaves
                        ' only the line loop, so when several transactions match, the last one in
                        ' collection order is used.
                        For Each objTransaction As Transaction In CurrentEntity.TransactionCollection.Items
                            If objTransaction.DateMarked = dteOldDate AndAlso objTransaction.Reversed = False Then
                                For Each objLineItem As LineItem In objTransaction.LineItems.Items
                                    If objLineItem.AccountNumber = Me.objCurrentAsset.AccountNumber AndAlso objLineItem.LineItemType = LineItemType.Debit Then
                                        strPurchaseTransactionID = objTransaction.ID
                                        Exit For
                                    End If
                                Next
                            End If
                        Next

                        Dim objPurchaseTransaction As Transaction = DirectCast(CurrentEntity.TransactionCollection.GetObjectById(strPurchaseTransactionID), Transaction)

                        If Not objPurchaseTransaction Is Nothing Then
                            ' In this case nothing is reversed or reposted; the saved asset stands
                            ' and the user is told.
                            If objPurchaseTransaction.Reversed = True Then
                                MessageBox.Show("The orignial purchase transaction for the asset (" & objPurchaseTransaction.ID & ") appears to have been reversed." & vbNewLine & vbNewLine & _
                                "Automatic reversal will not be processed at this time.", "Transaction already reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else

                                ' Opening-balance transactions can hold entries for several
                                ' assets, so they are never reversed here and are left to the
                                ' user.
                                If objPurchaseTransaction.Type <> TransactionType.OpeningBalance Then
                                    ' Reverse(True) reports success. A replacement transaction is
                                    ' built only after the old one is reversed, so the two are
                                    ' never posted side by side.
                                    Dim blnSuccess As Boolean = objPurchaseTransaction.Reverse(True)
                                    If blnSuccess = True Then
                                        System.Windows.Forms.MessageBox.Show("The original purchase transaction for this asset has been reversed.", "Reversed", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                                        'Now create a new transaction and process it
                                        If Me.dctDateTakenWritten.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso Me.dctDateTakenWritten.DateValue < GlobalValues.CurrentEntity.EndOfPeriod Then
                                            ' A repost happens only when the new date falls in the
                                            ' current period: on or after StartOfPeriod and
                                            ' strictly before EndOfPeriod. A date equal to
                                            ' EndOfPeriod counts as historical and goes to the
                                            ' opening-balance prompt.
                                            Dim tratransaction As Transaction
                                            Dim me_transactiontype As TransactionType = CType([Enum].Parse(GetType(TransactionType), Me.cmbTransactionToGenerate.SelectedItem), TransactionType)

                                            ' An empty ID means no tax; the placeholder item in
                                            ' the tax combo is not a ConsumptionTax, so it leaves
                                            ' this empty.
                                            Dim consumptiontaxidpremium As String = ""
                                            If TypeOf Me.cmbTaxOnPremium.SelectedItem Is ConsumptionTax Then
                                                consumptiontaxidpremium = CType(Me.cmbTaxOnPremium.SelectedItem, ConsumptionTax).ID
                                            End If

                                            Dim consumptiontaxidbrokerage As String = ""
                                            If TypeOf Me.cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
                                                consumptiontaxidbrokerage = CType(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).ID
                                            End If
                                            ' Both helpers get the same amounts read from the
                                            ' form. Only the Write path also passes the income
                                            ' account, which cmbAction shows only for written
                                            ' options.
                                            If Me.objCurrentAsset.DerivativeAction = DerivativeAction.Take Then
                                                Dim take_transactiontype As TransactionType = CType([Enum].Parse(GetType(TransactionType), Me.cmbTransactionToGenerate.SelectedItem), TransactionType)
                                                tratransaction = DerivativeTransactionHelper.CreateTakeTransaction(me_transactiontype, Me.objCurrentAsset, DirectCast(Me.cmbBankAccountToUse.SelectedItem, BankAccount).ID, Me.ctxTotalPremium.DecimalValue, consumptiontaxidpremium, Me.ctxTaxAmountOnPremium.DecimalValue, Me.ctxBrokerage.DecimalValue, consumptiontaxidbrokerage, Me.ctxTaxAmountOnBrokerage.DecimalValue, take_transactiontype)
                                            ElseIf Me.objCurrentAsset.DerivativeAction = DerivativeAction.Write Then
                                                Dim write_transactiontype As TransactionType = CType([Enum].Parse(GetType(TransactionType), Me.cmbTransactionToGenerate.SelectedItem), TransactionType)
                                                tratransaction = DerivativeTransactionHelper.CreateWriteTransaction(me_transactiontype, Me.objCurrentAsset, DirectCast(Me.cmbBankAccountToUse.SelectedItem, BankAccount).ID, Me.ctxTotalPremium.DecimalValue, consumptiontaxidpremium, Me.ctxTaxAmountOnPremium.DecimalValue, Me.ctxBrokerage.DecimalValue, consumptiontaxidbrokerage, Me.ctxTaxAmountOnBrokerage.DecimalValue, write_transactiontype, Me.aclIncome.Account.Number)
                                            End If
                                            ' Stays Nothing when the helper returns none or when
                                            ' the action is neither Take nor Write. Process
                                            ' reports whether the posting succeeded.
                                            If Not tratransaction Is Nothing Then
                                                If tratransaction.Process Then
                                                    MessageBox.Show("The following transaction has been posted as part of recording this transaction:" & vbNewLine & vbNewLine & tratransaction.FullDisplayString, "Transaction posted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                Else
                                                    MessageBox.Show("The following transaction has could not be posted as part of recording this transaction:" & vbNewLine & vbNewLine & tratransaction.FullDisplayString, "Transaction error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                End If
                                            Else
                                                MessageBox.Show("A transaction could not be created.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            End If

                                        Else
                                            ' Dates outside the period are treated as historical,
                                            ' so opening balances are offered instead of a
                                            ' posting. The cast needs this form to be an MDI child
                                            ' of FrmMain.
                                            If MessageBox.Show("Would you like to create new Opening Balances for this Asset now?", "Historical Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                                CType(Me.MdiParent, FrmMain).ShowChild(New FrmOpeningBalances)
                                            End If
                                        End If
                                    Else
                                        MessageBox.Show("The original transaction for this asset (" & objPurchaseTransaction.ID & ") could not be reversed automatically." & vbNewLine & vbNewLine & _
                                        "Please reverse or update this transaction manually.", "Automatic reversal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End If
                                Else
                                    MessageBox.Show("The transaction created for this asset was an opening balance." & vbNewLine & _
                                    "Because these transactions may contain entries for other assets they are not reversed automatically." & vbNewLine & vbNewLine & _
                                    "Please reverse or modify transaction " & objPurchaseTransaction.ID & " manually.", "Opening Balance modification", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                            End If
                        Else
                            MessageBox.Show("The transaction generated at the time of this asset could not be identified." & vbNewLine & _
                            "(It may have been an opening balance for a historical purchase, which can affect other assets and cannot be modified automatically.)" & vbNewLine & vbNewLine & _
                            "Please adjust or reverse the transaction manually.", "Transaction not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If

                    ' Runs after every successful save, whether or not anything was reposted.
                    ' FormState and SelectedNode are reset even when BlnDrawTree is False.
                    Utilities.ClearControls(Me.tbcMain)
                    If BlnDrawTree = True Then
                        Me.DrawTree()
                        Me.Mode = FormMode.View
                    End If
                    Me.FormState = Nothing
                    Me.SelectedNode = Nothing
                    ' Writes the entity file last, so it includes the updated asset and any
                    ' reversal or new posting.
                    Controller.SaveCurrentEntity(False)
                    MessageBox.Show("Financial derivative successfully saved.", "Save Financial Derivative", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Save Entity", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

#Region " Allocation Changed "

    ''' <summary>
    ''' Adds up the percentage box of each line in pnlAssetAllocation and shows the sum. Every child
    ''' control must be an AllocationPercentageLine, or the For Each cast fails. Text that cannot be
    ''' turned into a Decimal is reset to "0.00" and adds nothing. Example: lines reading 60, "abc"
    ''' and 40 give a total of 100, and the middle line becomes 0.00.
    ''' </summary>
    Private Sub AllocationChaged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim decTotal As Decimal = 0
        For Each objLine As AllocationPercentageLine In Me.pnlAssetAllocation.Controls
            Try
                ' Relies on implicit conversion of the text to Decimal; the conversion error is
                ' what the Catch handles.
                decTotal += objLine.vtxPercentage.Text
            Catch ex As Exception
                objLine.vtxPercentage.Text = "0.00"
            End Try
        Next
        Me.dtxAllocationTotal.Text = decTotal
    End Sub

#End Region

#Region " Ownership Table Changed "

    ''' <summary>
    ''' Same summing as the allocation total but over the ownership lines, and with no Try. Here a
    ''' non-numeric percentage raises a conversion error out of the handler instead of being reset.
    ''' </summary>
    Private Sub OwnershipTableChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim decTotal As Decimal = 0
        For Each objLine As OwnershipTableLine In Me.pnlOwnershipTable.Controls
            decTotal += objLine.dtxInvestorPercentage.Text
        Next
        Me.dtxOwnershipTableTotal.Text = decTotal
    End Sub

#End Region

#Region " Update DisplayAs Field "

    ''' <summary>
    ''' Builds the display name as code, abbreviated expiry month, strike times 100 and Put or Call.
    ''' Example: code XYZ, a March expiry, strike 2.50 and Call give "XYZ Mar" plus
    ''' Utilities.Minimize of 250.00, then "Call". The name is rebuilt only when the code is
    ''' non-blank, the expiry is not Date's default value, and the put/call combo is past its
    ''' placeholder at index 0. Otherwise the previous text is left as it is.
    ''' </summary>
    Private Sub UpdateDisplayField()
        If Me.txtUnderlyingCodeOrShortname.Text.Trim.Length <> 0 AndAlso Me.dctExpiryDate.DateValue <> #12:00:00 AM# AndAlso Me.cmbPutCall.SelectedIndex <> 0 Then
            Me.txtDisplayedAs.Text = Me.txtUnderlyingCodeOrShortname.Text & " " & MonthName(dctExpiryDate.DateValue.Month, True) & " " & Utilities.Minimize(Me.ctxStrikePrice.DecimalValue * 100) & " " & Me.cmbPutCall.SelectedItem.ToString
        End If
    End Sub

#End Region

#Region " txtUnderlyingCodeOrShortname Text Changed "

    ''' <summary>
    ''' Each of the four inputs to the display name calls UpdateDisplayField when it changes, so the
    ''' name follows whichever one is edited last.
    ''' </summary>
    Private Sub txtUnderlyingCodeOrShortname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnderlyingCodeOrShortname.TextChanged
        Me.UpdateDisplayField()
    End Sub

#End Region

#Region " dctExpiryDate Date Changed "

    Private Sub dctExpiryDate_DateChanged(ByVal dteDateValue As Date) Handles dctExpiryDate.DateChanged
        Me.UpdateDisplayField()
    End Sub

#End Region

#Region " ctxStrikePrice Text Changed "

    Private Sub ctxStrikePrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxStrikePrice.TextChanged
        Me.UpdateDisplayField()
    End Sub

#End Region

#Region " cmbPutCall SelectedIndexChanged "

    Private Sub cmbPutCall_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPutCall.SelectedIndexChanged
        Me.UpdateDisplayField()
        ' Copies the choice to the chart tab so a chart can be drawn for the asset without
        ' choosing the type again.
        cmbChartPutCall.SelectedItem = cmbPutCall.SelectedItem
    End Sub

#End Region

#Region " cmbUnderlyingAssetClass SelectedIndexChanged "

    Private Sub cmbUnderlyingAssetClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUnderlyingAssetClass.SelectedIndexChanged
        ' The placeholder is not an AssetClass, so it leaves the label and the exchange field as
        ' they were. Financial classes are labelled by code and others by shortname; only physical
        ' classes hide the exchange.
        If TypeOf Me.cmbUnderlyingAssetClass.SelectedItem Is AssetClass Then
            Dim objAssetClass As AssetClass = CType(Me.cmbUnderlyingAssetClass.SelectedItem, AssetClass)
            If objAssetClass.IsFinancial Then
                lblCodeShortname.Text = "Code:"
            Else
                lblCodeShortname.Text = "Shortname:"
            End If

            If objAssetClass.IsPhysical Then
                Me.lblExchange.Visible = False
                Me.cmbUnderlyingExchange.Visible = False
            Else
                Me.lblExchange.Visible = True
                Me.cmbUnderlyingExchange.Visible = True
            End If
        End If
    End Sub

#End Region

#Region " cmbAction SelectedIndexChanged "
    ''' <summary>
    ''' Rebuilds the transaction-type list for the action: the placeholder, then GeneralJournal,
    ''' then CashPayment for Take or CashReceipt for Write. Any other selection leaves only the
    ''' placeholder and does not change the labels. The income account is shown only for Write, the
    ''' only action whose helper takes an income account.
    ''' </summary>
    Private Sub cmbAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAction.SelectedIndexChanged
        'Determine account selection list to display
        Me.cmbTransactionToGenerate.Items.Clear()
        Me.cmbTransactionToGenerate.Items.Add("-- Select --")
        Select Case Me.cmbAction.SelectedItem.ToString
            Case DerivativeAction.Take.ToString
                Me.lblDate.Text = "Date Taken: *"
                Me.lblPremium.Text = "Premium Paid: *"
                ToolTip1.SetToolTip(Me.ctxTotalPremium, "Enter the amount of the premium paid, exclusive of any brokerage fees and consumption taxes on the fee")
                Me.lblIncome.Visible = False
                Me.aclIncome.Visible = False
                cmbTransactionToGenerate.Items.Add(TransactionType.GeneralJournal)
                cmbTransactionToGenerate.Items.Add(TransactionType.CashPayment)
            Case DerivativeAction.Write.ToString
                Me.lblDate.Text = "Date Written: *"
                Me.lblPremium.Text = "Premium Received: *"
                ToolTip1.SetToolTip(Me.ctxTotalPremium, "Enter the amount of the premium received, exclusive of any brokerage fees and consumption taxes on the fee")
                Me.lblIncome.Visible = True
                Me.aclIncome.Visible = True
                cmbTransactionToGenerate.Items.Add(TransactionType.GeneralJournal)
                cmbTransactionToGenerate.Items.Add(TransactionType.CashReceipt)
        End Select
        ' Resets to the placeholder, so the user must pick a transaction type again after changing
        ' the action.
        cmbTransactionToGenerate.SelectedIndex = 0

        ' Mirrors the action into the chart tab, which also runs cmbChartAction's handler and
        ' updates the premium label there.
        cmbChartAction.SelectedItem = cmbAction.SelectedItem
    End Sub


#End Region

#Region "Button Click Event"

    ''' <summary>
    ''' Handles btnDrawNew. Checks run in order: action, put/call, non-zero strike, non-zero
    ''' premium, series name. The first that fails shows its message and drops down or focuses the
    ''' control concerned. Index 0 is each combo's placeholder. Only when every check passes is the
    ''' chart redrawn.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDrawNew.Click
        If cmbChartAction.SelectedIndex = 0 Then
            MessageBox.Show("Please select either Take or Write from Action.", "No Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmbChartAction.DroppedDown = True
        Else
            If cmbChartPutCall.SelectedIndex = 0 Then
                MessageBox.Show("Please select either Put or Call from Type.", "No Type Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.cmbChartPutCall.DroppedDown = True
            Else
                If Me.ctxChartStrikePrice.DecimalValue = 0 Then
                    MessageBox.Show("Charts cannot be drawn automatically for derivatives where the strike price is zero." & vbNewLine & vbNewLine _
                    & "Please change the strike price and try again.", "Zero strike price", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxChartStrikePrice.Focus()
                ElseIf Me.ctxChartPremium.DecimalValue = 0 Then
                    MessageBox.Show("Charts cannot be drawn automatically for derivatives where the premium is zero." & vbNewLine & vbNewLine _
                    & "Please change the premium and try again.", "Zero premium", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxChartPremium.Focus()
                ElseIf txtChartSeriesName.Text.Trim.Length = 0 Then
                    MessageBox.Show("Please enter a name for this line in the chart.", "No name provided", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtChartSeriesName.Focus()
                Else
                    DrawNewChart()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only the action and the type. A zero strike, a zero premium or a blank name still get
    ''' plotted, and a blank name leaves the series called "Payoff".
    ''' </summary>
    Private Sub btnAddToExisting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToExisting.Click
        If cmbChartAction.SelectedIndex = 0 Then
            MessageBox.Show("Please select either Take or Write from Action.", "No Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmbChartAction.DroppedDown = True
        Else
            If cmbChartPutCall.SelectedIndex = 0 Then
                MessageBox.Show("Please select either Put or Call from Type.", "No Type Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.cmbChartPutCall.DroppedDown = True
            Else
                AddToExistingChart()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Discards all earlier series, stored values and grid lines, then plots a single payoff line.
    ''' colChartValueCollection ends up holding only this line's values.
    ''' </summary>
    Private Sub DrawNewChart()
        colChartValueCollection.Clear()
        chart1.Data.Clear()
        chart1.Series.Clear()

        chart1.AxisX.CustomGridLines.Clear()
        chart1.AxisY.CustomGridLines.Clear()

        Dim decDerivativePremium As Decimal = Me.ctxChartPremium.DecimalValue
        Dim decDerivativeStrikePrice As Decimal = Me.ctxChartStrikePrice.DecimalValue

        chart1.Data.Series = 1
        chart1.Data.Points = 4
        chart1.Series(0).Text = "Payoff"

        Dim objChartValues As ChartValues
        Try
            ' Both chart combos are parsed by name into the enums. Any failure here or inside
            ' ChartMaker shows the full exception and stops, leaving the chart already cleared.
            objChartValues = ChartMaker.GetChartValues(CType([Enum].Parse(GetType(DerivativeAction), Me.cmbChartAction.SelectedItem.ToString), DerivativeAction), CType([Enum].Parse(GetType(DerivativeType), Me.cmbChartPutCall.SelectedItem.ToString), DerivativeType), decDerivativePremium, decDerivativeStrikePrice)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try

        ' Writes one point per X value into series 0, pairing each XValues entry with the YValues
        ' entry at the same index.
        For x As Integer = 0 To objChartValues.XValues.Count - 1
            chart1.Data.Y(0, x) = CDec(objChartValues.YValues(x))
            chart1.Data.X(0, x) = CDec(objChartValues.XValues(x))
        Next

        ' Dotted vertical line in the series colour at the breakeven price, labelled at the far
        ' end of the axis.
        Dim gridbe As New CustomGridLine
        gridbe.Color = Me.chart1.Series(0).Color
        gridbe.Width = 1
        gridbe.Text = "Breakeven (" & Utilities.FormatAsLocalCurrency(objChartValues.BreakEven, 2) & ")"
        gridbe.Style = DashStyle.Dot
        gridbe.Alignment = StringAlignment.Far
        gridbe.Value = CDbl(objChartValues.BreakEven)
        chart1.AxisX.CustomGridLines.Add(gridbe)

        ' Second dotted vertical line at the strike price, so breakeven and strike can be compared
        ' on the price axis.
        Dim grid As New CustomGridLine
        grid.Color = Me.chart1.Series(0).Color
        grid.Value = CDbl(decDerivativeStrikePrice)
        grid.Width = 1
        grid.Text = "Strike Price (" & Utilities.FormatAsLocalCurrency(decDerivativeStrikePrice, 2) & ")"
        grid.Alignment = StringAlignment.Far
        grid.Style = Drawing2D.DashStyle.Dot
        grid.Alignment = StringAlignment.Far
        chart1.AxisX.CustomGridLines.Add(grid)

        If txtChartSeriesName.Text.Trim.Length <> 0 Then
            chart1.Series(0).Text = txtChartSeriesName.Text
        End If

        ' The axes start at ChartMaker's suggested limits. The same limits are copied into the
        ' up-down controls, whose ranges must contain them, or setting Value throws.
        chart1.AxisY.Min = CDbl(objChartValues.SuggestedYMin)
        chart1.AxisY.Max = CDbl(objChartValues.SuggestedYMax)
        chart1.AxisX.Min = CDbl(objChartValues.SuggestedXMin)
        chart1.AxisX.Max = CDbl(objChartValues.SuggestedXMax)

        nudXMax.Value = objChartValues.SuggestedXMax
        nudXMin.Value = objChartValues.SuggestedXMin
        nudYMax.Value = objChartValues.SuggestedYMax
        nudYMin.Value = objChartValues.SuggestedYMin

        ' The Tag marks this series as drawn from ChartValues; AddToExistingChart keeps tagged
        ' series and removes untagged ones.
        chart1.Series(0).Tag = objChartValues
        colChartValueCollection.Add(objChartValues)

        ' Black horizontal line at zero that splits loss from profit on the Y axis.
        Dim grid0 As New CustomGridLine
        grid0.Color = Color.Black
        grid0.Value = 0
        grid0.Width = 1
        chart1.AxisY.CustomGridLines.Add(grid0)

        chart1.AxisX.Title.Text = "Price of the underlying"
        chart1.AxisY.Title.Text = "Loss / Profit"

        chart1.Visible = True

    End Sub

    ''' <summary>
    ''' Adds one more payoff line to the current chart. Axis limits and visibility are not set here,
    ''' so it relies on DrawNewChart having run first.
    ''' </summary>
    Private Sub AddToExistingChart()
        If chart1.Series.Count > 1 Then
            ' Walks backwards so removing a series does not shift the indexes still to be visited.
            ' It runs only when more than one series exists.
            For i As Integer = chart1.Series.Count - 1 To 0 Step -1
                Dim series1 As SeriesAttributes = chart1.Series(i)
                If series1.Tag Is Nothing Then
                    chart1.Series.Remove(series1)
                    MessageBox.Show("removed")
                End If
            Next
        End If

        Dim decDerivativePremium As Decimal = Me.ctxChartPremium.DecimalValue
        Dim decDerivativeStrikePrice As Decimal = Me.ctxChartStrikePrice.DecimalValue

        ' The new series goes at the current count. Example: after one drawn line, Data.Series is
        ' 1, so the new line gets index 1 and the count becomes 2. The slot is added before the
        ' values are fetched, so a failure below leaves an empty series in the chart.
        Dim lngthisseriesindex As Integer = chart1.Data.Series
        chart1.Data.Series += 1
        chart1.Series(lngthisseriesindex).Text = "Payoff"

        Dim objChartValues As ChartValues
        Try
            objChartValues = ChartMaker.GetChartValues(CType([Enum].Parse(GetType(DerivativeAction), Me.cmbChartAction.SelectedItem.ToString), DerivativeAction), CType([Enum].Parse(GetType(DerivativeType), Me.cmbChartPutCall.SelectedItem.ToString), DerivativeType), decDerivativePremium, decDerivativeStrikePrice)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try

        For x As Integer = 0 To objChartValues.XValues.Count - 1
            chart1.Data.Y(lngthisseriesindex, x) = CDec(objChartValues.YValues(x))
            chart1.Data.X(lngthisseriesindex, x) = CDec(objChartValues.XValues(x))
        Next

        ' Only the newest line's breakeven and strike markers are kept. Earlier lines lose theirs,
        ' while their points stay on the chart.
        chart1.AxisX.CustomGridLines.Clear()

        Dim gridbe As New CustomGridLine
        gridbe.Color = Me.chart1.Series(lngthisseriesindex).Color
        gridbe.Width = 1
        gridbe.Text = "Breakeven (" & Utilities.FormatAsLocalCurrency(objChartValues.BreakEven, 2) & ")"
        gridbe.Style = DashStyle.Dot
        gridbe.Alignment = StringAlignment.Far
        gridbe.Value = CDbl(objChartValues.BreakEven)
        chart1.AxisX.CustomGridLines.Add(gridbe)

        Dim grid As New CustomGridLine
        grid.Color = Me.chart1.Series(lngthisseriesindex).Color
        grid.Value = CDbl(decDerivativeStrikePrice)
        grid.Width = 1
        grid.Text = "Strike Price (" & Utilities.FormatAsLocalCurrency(decDerivativeStrikePrice, 2) & ")"
        grid.Alignment = StringAlignment.Far
        grid.Style = Drawing2D.DashStyle.Dot
        grid.Alignment = StringAlignment.Far
        chart1.AxisX.CustomGridLines.Add(grid)

        If txtChartSeriesName.Text.Trim.Length <> 0 Then
            chart1.Series(lngthisseriesindex).Text = txtChartSeriesName.Text
        End If

        ' Tags the series and records its values, as DrawNewChart does, so the clean-up step above
        ' keeps this line on later additions.
        chart1.Series(lngthisseriesindex).Tag = objChartValues
        colChartValueCollection.Add(objChartValues)

        Dim grid0 As New CustomGridLine
        grid0.Color = Color.Black
        grid0.Value = 0
        grid0.Width = 1
        chart1.AxisY.CustomGridLines.Add(grid0)
    End Sub

#End Region


#Region " Premium, brokerage and their taxes "

    ''' <summary>
    ''' Tax on the premium is the premium times the chosen tax's rate, so 200.00 at 10% gives 20.00;
    ''' with no tax chosen it is zero. A change to either the premium or the tax updates it.
    ''' </summary>
    Private Sub ctxTotalPremium_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxTotalPremium.TextChanged, cmbTaxOnPremium.SelectedIndexChanged
        If TypeOf cmbTaxOnPremium.SelectedItem Is ConsumptionTax Then
            Dim objTempTax As ConsumptionTax = cmbTaxOnPremium.SelectedItem
            ' The result lands in ctxTaxAmountOnPremium, which SaveChanges passes to the
            ' transaction helpers. A manual edit there lasts only until the premium or the tax
            ' changes again.
            ctxTaxAmountOnPremium.DecimalValue = Me.ctxTotalPremium.DecimalValue * (objTempTax.Percentage / 100)
        Else
            ctxTaxAmountOnPremium.DecimalValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Tax on brokerage is the brokerage times the chosen tax's rate, so 50.00 at 10% gives 5.00;
    ''' with no tax chosen it is zero. A change to either the brokerage or the tax updates it.
    ''' </summary>
    Private Sub cmbTaxOnBrokerage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxOnBrokerage.SelectedIndexChanged, ctxBrokerage.TextChanged
        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            Dim objTempTax As ConsumptionTax = cmbTaxOnBrokerage.SelectedItem
            ' Same rule as the premium tax, and the result is passed on in the same way as the
            ' brokerage tax amount when a transaction is created.
            ctxTaxAmountOnBrokerage.DecimalValue = Me.ctxBrokerage.DecimalValue * (objTempTax.Percentage / 100)
        Else
            ctxTaxAmountOnBrokerage.DecimalValue = 0
        End If
    End Sub

#End Region

#Region " Chart Options "

    ''' <summary>
    ''' The chart's premium is paid for an option taken and received for one written.
    ''' </summary>
    Private Sub cmbChartAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChartAction.SelectedIndexChanged
        ' The placeholder matches neither case, so the label keeps its last text.
        Select Case CStr(cmbChartAction.SelectedItem)
            Case DerivativeAction.Take.ToString
                lblGraphPremium.Text = "Premium Paid per Unit:"
            Case DerivativeAction.Write.ToString
                lblGraphPremium.Text = "Premium Received per Unit:"
        End Select
    End Sub

    ''' <summary>
    ''' Empties the chart as drawing anew does: stored values, data, series and the grid lines of
    ''' both axes.
    ''' </summary>
    Private Sub btnClearGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearGraph.Click
        colChartValueCollection.Clear()
        chart1.Data.Clear()
        chart1.Series.Clear()
        chart1.AxisX.CustomGridLines.Clear()
        chart1.AxisY.CustomGridLines.Clear()
        ' The chart stays hidden until DrawNewChart shows it again. AddToExistingChart does not
        ' make it visible.
        chart1.Visible = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Each click opens a new, modeless foreign exchange window alongside this form.
        Dim FX As FrmForeignExchange = New FrmForeignExchange
        FX.Show()
    End Sub

#End Region

End Class
