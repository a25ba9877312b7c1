' Removes a fixed income asset from the current entity and handles the form's other buttons and
' links: short-position closing, foreign exchange, starting a new record from the loaded asset,
' and tax field edits. Removal makes one pass over every transaction of
' GlobalValues.CurrentEntity. In that pass it finds the purchase transaction and any transactions
' whose line items list the asset's ID. It refuses removal when unreversed ones exist. Otherwise
' it removes the asset and then tries to reverse its purchase transaction. The handlers share
' objCurrentAsset, Mode, SelectedNode and the FormState snapshot, which is compared with
' Utilities.ControlState(tbcMain) to detect unsaved edits.
Partial Public Class FrmAddManageFixedIncome
    Inherits System.Windows.Forms.Form

#Region "Cancel & Delete"

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        ' The Tag must hold a FinancialStandard, since the DirectCast below throws
        ' InvalidCastException for any other non-null type.
        If trvItems.SelectedNode Is Nothing OrElse trvItems.SelectedNode.Tag Is Nothing Then

            MessageBox.Show("Please select which asset you would like to remove.", "No asset selected", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

        Else

            Dim CurrentAsset As FinancialStandard = DirectCast(trvItems.SelectedNode.Tag, FinancialStandard)

            ' Stays empty when no transaction matches, and then the lookup further down can yield
            ' Nothing, which is reported after removal.
            Dim PurchaseTransactionID As String = ""
            Dim ReversedTransactions As ArrayList = New ArrayList
            Dim FurtherReversals As ArrayList = New ArrayList

            Dim AccountTransaction As Transaction
            ' A single loop does both searches: the purchase transaction, and the transactions
            ' that refer to the asset by ID.
            For Each AccountTransaction In GlobalValues.CurrentEntity.TransactionCollection.Items

                ' A purchase match needs the same date and a line item on the asset's account.
                ' When several transactions match, the ID is overwritten each time, so the last
                ' one in collection order wins.
                If AccountTransaction.DateMarked = CurrentAsset.PurchaseDate Then

                    Dim AccountTransactionItem As LineItem
                    For Each AccountTransactionItem In AccountTransaction.LineItems.Items

                        If AccountTransactionItem.AccountNumber = CurrentAsset.AccountNumber Then

                            PurchaseTransactionID = AccountTransaction.ID

                        End If

                    Next

                End If

                Dim AccountLineItem As LineItem
                ' Each matching line item adds the transaction ID again, so the counts shown to
                ' the user are line-item counts. For example, one transaction with two line items
                ' listing the asset is counted as 2.
                For Each AccountLineItem In AccountTransaction.LineItems.Items

                    If Not AccountLineItem.AssetIDList Is Nothing Then

                        ' Only live transactions (neither reversed nor produced by a reversal)
                        ' block removal; the rest only trigger the warning.
                        If Not AccountTransaction.Reversed AndAlso Not (AccountTransaction.IsProductOfReversal) AndAlso AccountLineItem.AssetIDList.Contains(CurrentAsset.ID) Then

                            FurtherReversals.Add(AccountTransaction.ID)

                        ElseIf (AccountTransaction.Reversed OrElse AccountTransaction.IsProductOfReversal) AndAlso AccountLineItem.AssetIDList.Contains(CurrentAsset.ID) Then

                            ReversedTransactions.Add(AccountTransaction.ID)

                        End If

                    End If

                Next

            Next

            'If there are transactions recorded against this item subsequent to it's purchase, notify the user that removal will cause many problems.
            If FurtherReversals.Count > 0 Then

                ' Nothing is changed on this path; the asset stays in place.
                MessageBox.Show("There are " & FurtherReversals.Count & " transactions recorded against this asset." & vbNewLine & vbNewLine _
                          & "Removing this asset would cause serious problems and is therefore not permitted.", _
                          "Asset cannot be removed", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else

                'If there are transactions referring to this item that have already been reversed alert the user of this and ask whether they wish to proceed with removal
                If ReversedTransactions.Count > 0 AndAlso _
                    GlobalValues.CurrentEntity.AccountCollection.GetAccount(CurrentAsset.AccountNumber).BalanceOn(Today, True) = 0 Then

                    ' The warning is shown only when reversed references exist and the account
                    ' balance today is zero. With a nonzero balance, removal goes straight to
                    ' confirmation. The variable is True when the user picks No, the default
                    ' button, so the Exit Sub below aborts.
                    Dim ContinueWithAssetRemoval As Boolean = MessageBox.Show("There are " & ReversedTransactions.Count & " transactions recorded against this asset." & vbNewLine & vbNewLine _
                                  & "These transactions have been reversed but reports which include these transactions may fail if the asset is removed." & vbNewLine & vbNewLine _
                                  & "Do you wish to continue and remove this asset anyway?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No

                    If ContinueWithAssetRemoval Then

                        Exit Sub

                    End If

                End If

                ' Looked up before confirmation, but only used after the asset has been removed.
                Dim PurchaseTransaction As Transaction = GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(PurchaseTransactionID)

                Dim Result As DialogResult = MessageBox.Show("Are you sure you would like to permanently remove " & CurrentAsset.ToString & "?", _
                                                             "Confirm removal", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If Result <> System.Windows.Forms.DialogResult.Yes Then

                    Exit Sub

                End If

                ' Only a Yes answer gets past the check above, so this condition always holds
                ' here.
                If Result = System.Windows.Forms.DialogResult.Yes Then

                    'Remove the selected asset from the file and report to the user that this was successful.
                    GlobalValues.CurrentEntity.AssetCollection.Remove(CurrentAsset)

                    ' The asset is removed before any reversal is attempted. A missing or failed
                    ' reversal therefore leaves the asset gone and asks the user to fix the
                    ' transaction manually.
                    MessageBox.Show(CurrentAsset.ToString & " has been permanently removed.", "Removed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    If PurchaseTransaction Is Nothing Then

                        MessageBox.Show("The transaction generated at the time of this asset's purchase could not be identified." & vbNewLine _
                                   & vbNewLine _
                                   & "Please adjust or reverse this transaction manually.", "Purchase transaction not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Else

                        ' Four outcomes follow: already reversed gives a message only; an opening
                        ' balance is left for manual editing; any other transaction is reversed. A
                        ' transaction that is itself the product of a reversal falls through with
                        ' no message and no action.
                        If PurchaseTransaction.Reversed Then

                            MessageBox.Show("The purchase transaction associated with this asset (" & PurchaseTransaction.ID & ") has already been reversed, no further reversal will be processed at this time", "Purchase transaction already reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ElseIf Not PurchaseTransaction.IsProductOfReversal Then

                            If PurchaseTransaction.Type = TransactionType.OpeningBalance Then

                                MessageBox.Show("The transaction created for this asset was an opening balance." & vbNewLine & "Because these transactions may contain entries for other assets they are not reversed automatically." & vbNewLine & vbNewLine _
                              & "Please reverse or modify transaction " & PurchaseTransaction.ID & " manually.", "Opening Balance modification", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            Else

                                ' Reverse returns False when it fails, and that case gets its own
                                ' message instead of an exception.
                                If PurchaseTransaction.Reverse(True) Then

                                    MessageBox.Show("The purchase transaction associated with this asset (" & PurchaseTransaction.ID & ") has been reversed as part of the removal.", "Purchase transaction reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                Else

                                    MessageBox.Show("The purchase transaction associated with this asset (" & PurchaseTransaction.ID & ") could not be reversed automatically." & vbNewLine _
                                                & vbNewLine _
                                                & "Please reverse this transaction manually.", "Purchase transaction reversal failed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                End If

                            End If

                        End If

                    End If

                End If

                'Prepare for the next edit.
                Utilities.ClearControls(Me.tbcMain)
                ' This cleanup runs only after a confirmed removal, and it clears the editor,
                ' redraws the tree and saves the entity.
                tbcMain.Enabled = False

                'Redraw tree.
                Mode = FormMode.View
                ' The tree is redrawn after Mode is set to View, so the removed asset no longer
                ' appears.
                DrawTree()
                ' Clearing the asset, the snapshot and the selected node leaves nothing loaded and
                ' nothing for the unsaved-change checks to compare.
                objCurrentAsset = Nothing
                ' The removal and any reversal are saved to the entity right away.
                Controller.SaveCurrentEntity(False)
                FormState = Nothing
                SelectedNode = Nothing

            End If

        End If

    End Sub

    Private Sub btnCloseShortPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseShortPosition.Click


        ' Reads objCurrentAsset.ID, so an asset must be loaded before this button is used.
        Dim FrmCloseShortPosn As FrmCloseShortPosition = New FrmCloseShortPosition(Me.objCurrentAsset.ID)

        ' Mode changes only when the dialog returns OK; cancelling leaves it as it was.
        If FrmCloseShortPosn.ShowDialog = Windows.Forms.DialogResult.OK Then

            Mode = FormMode.View

        End If

    End Sub

    Private Sub lnkCloseShortPosition_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCloseShortPosition.LinkClicked

        ' Reuses the button handler, which ignores its sender and event arguments.
        btnCloseShortPosition_Click(Nothing, Nothing)

    End Sub

    Private Sub btnCloseShortPosition_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseShortPosition.VisibleChanged

        ' Keeps the closings group box shown or hidden together with the button.
        grpShortPositionClosings.Visible = btnCloseShortPosition.Visible

    End Sub

#End Region

#Region "Party Controls"

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Opens a new modeless window on each click.
        Dim FX As FrmForeignExchange = New FrmForeignExchange

        FX.Show()

    End Sub

#End Region

#Region "Ownership Controls"

    Private Sub LnkAddMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkAddMore.LinkClicked
        ' With no asset loaded, only the snapshot reset and the node clearing at the end run.
        If objCurrentAsset IsNot Nothing Then

            If Not FormState Is Nothing Then

                ' A difference between the stored snapshot and the current control state means the
                ' user has unsaved edits.
                If Not FormState.Equals(Utilities.ControlState(tbcMain)) Then

                    Dim ReturnValue As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbNewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

                    If ReturnValue = Windows.Forms.DialogResult.Yes Then

                        ' The AfterSelect handler is detached while validating and saving, so that
                        ' handler does not run during the save. It is reattached on both the
                        ' failure and the success paths.
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect

                        If ValidateInformation() Then
                            SaveChanges(True)
                        Else
                            AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                            Exit Sub
                        End If

                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect

                    ElseIf ReturnValue = Windows.Forms.DialogResult.No Then
                        ' Answering No discards the edits by dropping the snapshot and carries on.
                        FormState = Nothing
                    ElseIf ReturnValue = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If

                End If

            End If

            ' The new record starts with an ownership total of zero, shown to 2 decimals.
            txtOwnershipTableTotal.Text = Utilities.FormatNumber(0, 2, True)
            Mode = FormMode.Add

            tbcMain.SelectedIndex = 0

            With objCurrentAsset

                ' The exchange, code, name and short name are copied from the loaded asset to
                ' prefill the new record.
                Dim CurrentExchange As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(.ExchangeID)

                If CurrentExchange IsNot Nothing Then
                    cmbExchanges.SelectedItem = CurrentExchange
                Else
                    ' Falls back to the first exchange when the stored ID is not found; this needs
                    ' the combo to have at least one item.
                    cmbExchanges.SelectedIndex = 0
                End If

                txtCUISP.Text = objCurrentAsset.Code
                txtName.Text = objCurrentAsset.Name
                txtShortname.Text = objCurrentAsset.ShortName

                ' The allocations table is loaded while objCurrentAsset still refers to the source
                ' asset. The ownership table is loaded only after it has been cleared.
                LoadAssetAllocationsTable()

            End With

            objCurrentAsset = Nothing

            LoadOwnershipTable()

        End If

        ' The snapshot is retaken after prefilling, so the copied values do not count as unsaved
        ' changes in the next comparison.
        FormState = Utilities.ControlState(tbcMain)
        SelectedNode = Nothing

    End Sub

#End Region

#Region "Asset Controls"

    Private Sub cbxTaxAmountOnPurchase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTaxAmountOnPurchase.TextChanged

        ' Every text change in either tax field recomputes the capitalised cost through the same
        ' updater.
        CapitalisedCostUpdater(Nothing, Nothing)

    End Sub

    Private Sub cbxTaxPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTaxPaid.TextChanged

        CapitalisedCostUpdater(Nothing, Nothing)

    End Sub

#End Region

End Class
