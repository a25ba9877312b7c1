''' <summary>
''' Shows the current entity's transactions as a tree, with one top-level node per transaction and
''' its line items as child nodes, filtered and ordered by the category combo boxes, the date radio
''' buttons and date boxes, the show-reversed check box and the sort combo. Most control-change
''' handlers end by calling LoadTree, which clears the tree and rebuilds it from
''' SortedListOfTransactions, keeping only transactions for which IncludeTransaction returns True.
''' Each node's Tag holds its Transaction or LineItem object. The details, view/edit, reverse, print
''' and additional-info handlers read that Tag, and when a line item is selected they work on the
''' parent transaction node instead. Reversal goes through a chain of confirmation prompts before
''' calling Reverse and reloading. Printing copies line items into a report data set and fills
''' report parameters before opening a viewer form.
''' </summary>
Public Class FrmTransactionReporter

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Activated fires each time the form regains focus, for example after an edit window opened
    ''' from here is closed, so rebuilding on every activation brings in changes made elsewhere.
    ''' </summary>
    Private Sub FrmTransactionReporter_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        LoadTree()
    End Sub
    ''' <summary>
    ''' The default selections here set up the state that LoadTree and IncludeTransaction later read
    ''' from the controls.
    ''' </summary>
    Private Sub FrmTransactionReporter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Link in help file. 
        CascadeHelp(Me, "TransactionReporter.htm")

        ' Each SelectedIndex assignment below can raise a SelectedIndexChanged handler that
        ' rebuilds the tree, so the tree may be built before the date boxes hold the period dates.
        ' With the current-period radio button selected this does not matter, because
        ' IncludeTransaction then reads the period straight from the entity.
        Try
            'Default selected options.
            cbxPrimaryCategory.SelectedIndex = 0
            ' The primary category handler raised by the line above has already reset this combo
            ' to index 0 as well.
            cbxSecondaryCategory.SelectedIndex = 0
            ' The sort combo's first entry decides the starting order; SortedListOfTransactions
            ' matches the selected caption text.
            cbxSortBy.SelectedIndex = 0

            ' The custom range starts as the entity's current period, the same range the other
            ' radio option filters by, so switching to the date filter initially shows the same
            ' set.
            dtxFrom.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
            ' Both date boxes must hold values for the date filter in LoadTree to let the tree be
            ' built.
            dtxTo.DateValue = GlobalValues.CurrentEntity.EndOfPeriod

        Catch ex As Exception
            ' Any exception during this setup, including one thrown by a change handler triggered
            ' above, is shown as its full text, and the form still opens.
            MsgBox(ex.ToString)
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Rebuilds the whole tree from scratch on every call, so node selection and expansion are lost
    ''' each time. Every transaction that passes IncludeTransaction becomes a top-level node, and
    ''' its line items become child nodes. The Tag of every node holds the object it shows, which
    ''' every selection and button handler depends on.
    ''' </summary>
    Private Sub LoadTree()
        'Load up the tree view.
        trvTransactions.Nodes.Clear()

        ' Holds the IncludeTransaction result for each transaction in the loop below.
        Dim blnInclude As Boolean


        'Filter by dates set.
        If radFilterByDate.Checked Then
            'If date filter is selected, do some preliminary checks.
            If dtxFrom.DateValue <> Nothing AndAlso _
                    (dtxTo.DateValue <> Nothing OrElse dtxFrom.DateValue <= dtxTo.DateValue) Then
                'Nothing to do here.
            Else : Exit Sub
            End If
        End If

        ' Working variables for the loop. Each pass creates a new parent node, a sorted copy of
        ' its line items and one child node per item.
        Dim transSelect As Transaction
        Dim listLineItems As ArrayList
        Dim tnParent As TreeNode
        Dim itemLine As LineItem
        Dim tnTemp As TreeNode

        ' SortedListOfTransactions returns a new ArrayList, so sorting it leaves the entity's own
        ' collection in its stored order.
        For Each transSelect In SortedListOfTransactions()
            ' Every filter on the form is applied inside IncludeTransaction. This loop only
            ' decides between showing and skipping.
            blnInclude = IncludeTransaction(transSelect)

            If blnInclude Then
                ' The node caption is the transaction's own text, then four spaces, then its memo.
                tnParent = New TreeNode(transSelect.ToString & "    " & transSelect.Memo)

                'Add the items to the treeview.
                'Sort the items inside the transaction.
                listLineItems = New ArrayList(transSelect.LineItems.Items)
                ' The copy made above is sorted with LineItemComparer, so the children appear in
                ' that order while the transaction's own item list keeps its order.
                listLineItems.Sort(New LineItemComparer())

                For Each itemLine In listLineItems
                    ' Child captions come from each line item's ToString.
                    tnTemp = New TreeNode(itemLine.ToString)
                    ' The Tag lets AfterSelect and the button handlers recognise a line-item node
                    ' and step up to its parent transaction.
                    tnTemp.Tag = itemLine
                    tnParent.Nodes.Add(tnTemp)
                Next

                ' Every line-item node sits under a node tagged with its Transaction. The
                ' view/edit, reverse, print and additional-info handlers rely on this when they
                ' move from a line item to its parent.
                tnParent.Tag = transSelect
                ' The parent is added only after all its children are attached, so the tree never
                ' shows a partly filled transaction.
                trvTransactions.Nodes.Add(tnParent)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies the form's filters in a fixed order and returns False at the first one that fails:
    ''' reversed state, date range, primary category (financial block, single asset or investor),
    ''' then secondary category. For example, with Show Reversed unchecked, a transaction whose
    ''' Reversed flag is True is rejected before its date is even looked at.
    ''' </summary>
    Private Function IncludeTransaction(ByVal argTrans As Transaction) As Boolean

        'If it has been reversed and isn't marked to show this, forget it.
        If (argTrans.Reversed Or argTrans.IsProductOfReversal) AndAlso _
                        Not chkShowReversed.Checked Then
            ' Both the reversed original and any transaction flagged as a product of reversal are
            ' hidden together unless the check box is ticked.
            Return False
        End If

        'First look at the date options selected.
        If radFilterByDate.Checked Then
            'Setting '2' filters by dates specified by the user.
            If argTrans.DateMarked >= dtxFrom.DateValue AndAlso argTrans.DateMarked <= dtxTo.DateValue Then
                'fine. Don't do anything
            Else : Return False
            End If
        Else
            'Setting '1' filters by dates within the current period only.
            If argTrans.DateMarked >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso argTrans.DateMarked <= GlobalValues.CurrentEntity.EndOfPeriod Then
                'fine.  Allow inclusion.
            Else : Return False
            End If
        End If

        'Check primary category.
        If TypeOf cbxPrimaryCategoryFilter.SelectedItem Is FinancialBlock Then
            ' A transaction passes this filter when it contains at least one asset of the selected
            ' block. For a block holding assets A and B, a transaction touching only B is kept.
            ' The loop keeps running after a match, which does not change the result.
            Dim blnIncluded As Boolean = False

            'Cross reference the filter and figure out if this 
            'transaction should be included.
            Dim financeItem As FinancialBase
            ' The financial block's Assets are the members whose IDs are checked against the
            ' transaction.
            For Each financeItem In CType(cbxPrimaryCategoryFilter.SelectedItem, FinancialBlock).Assets
                ' ContainsAsset is given only the ID, so matching is by asset ID.
                If argTrans.ContainsAsset(financeItem.ID) Then
                    blnIncluded = True
                End If
            Next

            'After going through every option in the current filter, check if
            'this transaction is relevant to filter. If not, exit the sub.
            If Not blnIncluded Then Return False

        End If

        'If an Asset is selected from the drop down, filter by asset.
        If TypeOf cbxPrimaryCategoryFilter.SelectedItem Is PhysicalAsset Then
            ' A single selected asset must appear in the transaction. Any selected item that is
            ' neither a FinancialBlock, a PhysicalAsset nor a BusinessCard applies no primary
            ' filter at all.
            If Not argTrans.ContainsAsset(CType(cbxPrimaryCategoryFilter.SelectedItem, PhysicalAsset).ID) Then
                Return False
            End If
        End If

        'If an investor is selected from the drop down, filter by that as well.
        If cbxPrimaryCategory.SelectedItem IsNot Nothing AndAlso _
                    cbxPrimaryCategory.SelectedItem.ToString.Equals("Investor") AndAlso _
                    TypeOf cbxPrimaryCategoryFilter.SelectedItem Is BusinessCard Then
            ' The investor filter applies only when the primary category text is exactly Investor
            ' and the filter holds a BusinessCard. It passes when any line item carries that
            ' card's ID as its investor.
            Dim blnIncluded As Boolean = False

            Dim item As LineItem
            For Each item In argTrans.LineItems.Items
                If item.InvestorID.Equals(CType(cbxPrimaryCategoryFilter.SelectedItem, BusinessCard).ID) Then
                    blnIncluded = True
                    ' The first matching line item is enough, so the search stops there.
                    Exit For
                End If
            Next

            'After looking through all line items for this investor, if they didn't show up,
            'fine, forget about it.
            If Not blnIncluded Then Return False
        End If

        'Now look at the Secondary Category. 
        Select Case cbxSecondaryCategory.SelectedItem
            ' The secondary filter list is laid out as a prompt entry at index 0, then All, then
            ' the entity's types. Both of the first two mean no subtype filter. Otherwise
            ' PaymentReceiptJournalType must equal the selected entry's text exactly. For example,
            ' choosing All at index 1 keeps every cash receipt.
            Case "Cash Receipt"
                If argTrans.Type <> TransactionType.CashReceipt Then
                    Return False
                ElseIf Not (cbxSecondaryCategoryFilter.SelectedIndex = 0 OrElse cbxSecondaryCategoryFilter.SelectedItem.ToString.Equals("All")) Then
                    'There is an actualy filter in place and we need to look into it.
                    If Not argTrans.PaymentReceiptJournalType.Equals(cbxSecondaryCategoryFilter.SelectedItem.ToString) Then
                        Return False
                    End If
                End If

            ' Cash payments use the same filter layout and text-equality test as cash receipts,
            ' applied to the payment type list.
            Case "Cash Payment"
                If argTrans.Type <> TransactionType.CashPayment Then
                    Return False
                ElseIf Not (cbxSecondaryCategoryFilter.SelectedIndex = 0 OrElse cbxSecondaryCategoryFilter.SelectedItem.ToString.Equals("All")) Then
                    'There is an actualy filter in place and we need to look into it.
                    If Not argTrans.PaymentReceiptJournalType.Equals(cbxSecondaryCategoryFilter.SelectedItem.ToString) Then
                        Return False
                    End If
                End If

            ' General journals and opening balances are filtered by type only; the secondary
            ' filter combo is disabled for them.
            Case "General Journal"
                If argTrans.Type <> TransactionType.GeneralJournal Then Return False

            ' Any secondary category text not matched by a Case here applies no type filter, so
            ' transactions of every type pass this step.
            Case "Opening Balance"
                If argTrans.Type <> TransactionType.OpeningBalance Then Return False

        End Select

        ' Reached only when every active filter has passed.
        Return True

    End Function

    ''' <summary>
    ''' Closing the form ends the reporter; nothing here needs saving, because changes are made
    ''' through the other forms or Reverse.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Rebuilds the primary filter list for the chosen category. Clearing Items leaves SelectedItem
    ''' as Nothing, so until a new item is selected every type test in IncludeTransaction fails and
    ''' no primary filter applies.
    ''' </summary>
    Private Sub cbxPrimaryCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPrimaryCategory.SelectedIndexChanged
        'When the Primary Category is selected from the list, 
        'load all the items in the filter list. 

        cbxPrimaryCategoryFilter.Items.Clear()
        ' Both combos are re-enabled first; the Entity and Case Else branches switch them off
        ' again where needed.
        cbxPrimaryCategoryFilter.Enabled = True
        cbxSecondaryCategory.Enabled = True
        ' Setting this index raises the secondary category handler, which rebuilds its filter list
        ' and reloads the tree before this handler reaches its own LoadTree.
        cbxSecondaryCategory.SelectedIndex = 0

        Select Case cbxPrimaryCategory.SelectedItem
            ' Entity leaves the filter list empty and disabled, so the whole entity's transactions
            ' pass the primary filter.
            Case "Entity"
                cbxPrimaryCategoryFilter.Enabled = False
                cbxSecondaryCategory.Enabled = True
                cbxSecondaryCategory.SelectedIndex = 0

            Case "Asset"
                Try
                    ' The list is filled from the asset list for today's date. IncludeTransaction
                    ' treats a FinancialBlock and a PhysicalAsset differently, and any other item
                    ' type in this list applies no filter.
                    cbxPrimaryCategoryFilter.Items.AddRange(AssetHelper.GetAssetList(Today).ToArray)
                    ' Selecting the first entry raises the filter combo's change handler, which
                    ' reloads the tree with that asset applied.
                    If cbxPrimaryCategoryFilter.Items.Count > 0 Then cbxPrimaryCategoryFilter.SelectedIndex = 0
                    cbxSecondaryCategory.Enabled = True
                    If cbxSecondaryCategory.Items.Count > 0 Then cbxSecondaryCategory.SelectedItem = 0
                Catch ex As Exception
                    ' A failure while loading assets is shown, and the handler still goes on to
                    ' reload the tree with an empty filter list.
                    MessageBox.Show(ex.ToString)
                End Try

            ' The filter combo holds BusinessCard objects and shows their ToString text.
            ' IncludeTransaction compares the selected card's ID with each line item's InvestorID.
            Case "Investor"

                'Loop through all Business Cards and add the investors to the list.
                Dim b As BusinessCard
                For Each b In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                    cbxPrimaryCategoryFilter.Items.Add(b)
                Next

                ' With no investors, the filter list stays empty, SelectedItem stays Nothing, and
                ' the investor test in IncludeTransaction is skipped, so all transactions show.
                If cbxPrimaryCategoryFilter.Items.Count > 0 Then cbxPrimaryCategoryFilter.SelectedIndex = 0
                cbxSecondaryCategory.Enabled = True
                If cbxSecondaryCategory.Items.Count > 0 Then cbxSecondaryCategory.SelectedItem = 0

            ' For any other category, or no selection, both dependent combos are disabled. Exit
            ' Sub skips the reload, so the tree keeps whatever the secondary reset above last
            ' built.
            Case Else
                cbxPrimaryCategoryFilter.Enabled = False
                cbxSecondaryCategory.Enabled = False
                Exit Sub

        End Select

        ' Rebuilds the tree with the new primary selection. The selections made above may already
        ' have rebuilt it once or twice.
        LoadTree()

    End Sub

    ''' <summary>
    ''' Fills the secondary filter only for the two cash categories. Each list starts with a prompt
    ''' entry and All, which IncludeTransaction treats as no filter, followed by the entity's own
    ''' types. For every other category the filter stays empty and disabled.
    ''' </summary>
    Private Sub cbxSecondaryCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSecondaryCategory.SelectedIndexChanged
        'When the Secondary Category is selected from the list, load all the
        'items in the filter list. 

        cbxSecondaryCategoryFilter.Items.Clear()
        ' Disabled by default; only the two cash cases below switch it back on.
        cbxSecondaryCategoryFilter.Enabled = False

        Select Case cbxSecondaryCategory.SelectedItem


            Case "Cash Payment"
                cbxSecondaryCategoryFilter.Items.Add("-- Select Payment Type --")
                cbxSecondaryCategoryFilter.Items.Add("All")
                ' These entries are compared by their ToString text against each transaction's
                ' PaymentReceiptJournalType.
                cbxSecondaryCategoryFilter.Items.AddRange(GlobalValues.CurrentEntity.PaymentTypes.ToArray)
                ' Selecting the prompt entry raises the filter's change handler, which reloads the
                ' tree; the LoadTree at the end of this handler reloads it again.
                cbxSecondaryCategoryFilter.SelectedIndex = 0
                cbxSecondaryCategoryFilter.Enabled = True

            Case "Cash Receipt"
                cbxSecondaryCategoryFilter.Items.Add("-- Select Receipt Type --")
                cbxSecondaryCategoryFilter.Items.Add("All")
                ' Receipt types are the counterpart list for cash receipts, used with the same
                ' text comparison.
                cbxSecondaryCategoryFilter.Items.AddRange(GlobalValues.CurrentEntity.ReceiptTypes.ToArray)
                cbxSecondaryCategoryFilter.SelectedIndex = 0
                cbxSecondaryCategoryFilter.Enabled = True

        End Select

        ' Reloads even when neither cash case matched, so switching to General Journal or Opening
        ' Balance immediately narrows the tree.
        LoadTree()

    End Sub

    ''' <summary>
    ''' Copies the entity's transactions into a new list and sorts it with the comparer that matches
    ''' the sort combo's caption text. Any other caption, or no selection, leaves the list in the
    ''' order the collection returned it.
    ''' </summary>
    Private Function SortedListOfTransactions() As ArrayList
        'Retrieve an ordered list of transactions for the current entity.

        Dim listTrans As New ArrayList(GlobalValues.CurrentEntity.TransactionCollection(True))
        ' Captions are matched as exact strings, so renaming an entry in the combo without
        ' changing the matching Case here silently stops that sort.
        Select Case cbxSortBy.SelectedItem

            Case "Date (ascending)"
                listTrans.Sort(New TransactionsByDateAscending)

            Case "Date (descending)"
                listTrans.Sort(New TransactionsByDateDescending)

            Case "ID"
                listTrans.Sort(New TransactionsByID)

            Case "Total Amount (descending)"
                listTrans.Sort(New TransactionsByAmountDescend)

            Case "Total Amount (ascending)"
                listTrans.Sort(New TransactionsByAmountAscend)

            ' Unmatched captions leave the copied list unsorted.
            Case Else

        End Select

        ' The caller enumerates this list immediately, and every LoadTree call gets a new one.
        Return listTrans

    End Function

    ''' <summary>
    ''' Changing the primary filter item only reloads; IncludeTransaction reads the new selection
    ''' directly.
    ''' </summary>
    Private Sub cbxPrimaryCategoryFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPrimaryCategoryFilter.SelectedIndexChanged

        LoadTree()

    End Sub

    ''' <summary>
    ''' Changing the payment or receipt type reloads. Choosing the prompt entry or All removes the
    ''' subtype filter again.
    ''' </summary>
    Private Sub cbxSecondaryCategoryFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSecondaryCategoryFilter.SelectedIndexChanged

        LoadTree()

    End Sub

    ''' <summary>
    ''' Builds the details text for the selected node. A transaction shows its type, journal type,
    ''' ID, dates, total and memo, and is also linked to the attachments control. A line item shows
    ''' its type, account, amount, first asset, investor, tax and automatic-generation notes. A node
    ''' with no Tag leaves the details empty and the label unchanged.
    ''' </summary>
    Private Sub trvTransactions_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvTransactions.AfterSelect
        'When a transaction is selected, display its details in the textbox.
        txtDetails.Text = ""

        ' The text is built here and assigned in one step at the end.
        Dim sBuilder As New Text.StringBuilder

        If trvTransactions.SelectedNode.Tag Is Nothing Then
            'If there is no tag attached, we are dealing with a string and not a transaction.
            'We are assuming that the only object that gets put into the tag of a tree node
            'is the specific transacion to which the node is linked.

        ElseIf TypeOf trvTransactions.SelectedNode.Tag Is Transaction Then

            'Set the label to a full caption.
            lblInfo.Text = "Transaction Details"

            ' The transaction-only attachments link is set further down in this branch; choosing a
            ' line item leaves the previously linked transaction in place.
            Dim trans As Transaction = trvTransactions.SelectedNode.Tag
            ' Enum.GetName gives the member name of the TransactionType value, such as
            ' CashPayment, not a display caption.
            sBuilder.Append("Type: " & [Enum].GetName(GetType(TransactionType), trans.Type) & vbCrLf)

            ' The journal type line appears only when the value is non-blank, so whitespace-only
            ' values are left out.
            If Not trans.PaymentReceiptJournalType Is Nothing AndAlso trans.PaymentReceiptJournalType.Trim.Length > 0 Then
                'Print out a better name.
                sBuilder.Append(trans.PaymentReceiptJournalType & vbCrLf)
            End If

            sBuilder.Append(vbCrLf & "ID: " & trans.ID & vbCrLf & vbCrLf)
            ' Both dates use the short date pattern "d" in the entity's culture rather than the
            ' machine's culture.
            sBuilder.Append("Date: " & trans.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbCrLf & vbCrLf)
            sBuilder.Append("(Date Created: " & trans.DateCreated.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")" & vbCrLf & vbCrLf)
            sBuilder.Append("Total Amount: " & FormatAsLocalCurrency(trans.TotalAmount, 2) & vbCrLf & vbCrLf)
            ' The memo is added only when it has non-space characters.
            If trans.Memo.Trim.Length > 0 Then sBuilder.Append("Memo: " & trans.Memo)

            ' Attachments are tied to the selected transaction so that the attachments control
            ' works on it.
            atxAttachments.SetLinkedObject(trans)

        ElseIf TypeOf trvTransactions.SelectedNode.Tag Is LineItem Then
            'Set the label to a full caption.

            lblInfo.Text = "Line Item Details"


            Dim item As LineItem = trvTransactions.SelectedNode.Tag
            Dim lineAsset As Asset
            Dim investor As BusinessCard
            Dim tax As ConsumptionTax
            sBuilder.Append("ID: " & item.ID & vbCrLf & vbCrLf)
            ' Shows the LineItemType member name, for example Debit.
            sBuilder.Append([Enum].GetName(GetType(LineItemType), item.LineItemType) & vbCrLf & vbCrLf)
            ' The account is looked up by number in the entity's account collection and shown as
            ' its ToString text.
            sBuilder.Append("Account: " & GlobalValues.CurrentEntity.AccountCollection.GetAccount(item.AccountNumber).ToString & vbCrLf & vbCrLf)
            sBuilder.Append("Amount: " & FormatAsLocalCurrency(item.Amount, 2) & vbCrLf & vbCrLf)
            ' Only the first asset ID in the list is shown, even when a line item carries several.
            If Not (item.AssetIDList Is Nothing OrElse item.AssetIDList.Count <= 0) Then
                lineAsset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(item.AssetIDList.Item(0))
            End If
            If Not (lineAsset Is Nothing) Then
                ' Financial items are shown by their Code, and every other asset by its ToString
                ' text.
                If TypeOf lineAsset Is FinancialBase Then
                    sBuilder.Append("Asset: " & CType(lineAsset, FinancialBase).Code & vbCrLf & vbCrLf)
                Else
                    sBuilder.Append("Asset: " & lineAsset.ToString & vbCrLf & vbCrLf)
                End If
            End If
            ' The investor and tax lookups below print a line only when they return an object, so
            ' items with no investor or tax add nothing.
            investor = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(item.InvestorID)
            If Not (investor Is Nothing) Then
                sBuilder.Append("Investor: " & investor.ToString & vbCrLf & vbCrLf)
            End If
            tax = GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(item.TaxID)
            If Not (tax Is Nothing) Then
                sBuilder.Append("Tax: " & tax.ToString & vbCrLf & vbCrLf)
            End If
            ' The two automatic-generation flags each add an explanatory note. An item with both
            ' flags gets both notes.
            If (item.AutoGeneratedTax) Then
                sBuilder.Append("Please note that this Line Item was generated automatically to cater for the tax component of the original entry." & vbCrLf & vbCrLf)
            End If
            If (item.AutoGeneratedBankLine) Then
                sBuilder.Append("Please note that this Line Item was generated automatically to show the activity for the relevant bank account in this transaction." & vbCrLf & vbCrLf)
            End If

        Else
            sBuilder.Append(trvTransactions.GetType.ToString)
        End If

        ' Replaces the text cleared at the start, so an untagged node ends with empty details.
        txtDetails.Text = sBuilder.ToString

    End Sub

    ''' <summary>
    ''' Checking one radio button raises CheckedChanged on both buttons, one becoming checked and
    ''' one unchecked. Reloading only on the checked one gives a single rebuild per switch.
    ''' </summary>
    Private Sub radEveryTransaction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEveryTransaction.CheckedChanged

        If radEveryTransaction.Checked Then
            LoadTree()
        End If

    End Sub

    ''' <summary>
    ''' Switching to the custom date range reloads once, for the same reason as the radio button
    ''' handler above.
    ''' </summary>
    Private Sub radFilterByDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFilterByDate.CheckedChanged

        If radFilterByDate.Checked Then
            LoadTree()
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both date boxes. Date changes only matter while the custom range is
    ''' active, because otherwise IncludeTransaction uses the entity's period.
    ''' </summary>
    Private Sub dtxFrom_DateChanged(ByVal dteDateValue As Date) Handles dtxFrom.DateChanged, dtxTo.DateChanged

        If radFilterByDate.Checked Then
            LoadTree()
        End If

    End Sub

    ''' <summary>
    ''' A manual reload, so changes made elsewhere can be picked up without reactivating the form.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        LoadTree()

    End Sub

    ''' <summary>
    ''' Opens the edit form that matches the selected transaction's type inside the main MDI window.
    ''' Warnings for automatically created transactions have only an OK button, so the edit form
    ''' still opens after them. Opening balances are refused. A selected line item leads, after a
    ''' Yes, to the same action on its parent transaction.
    ''' </summary>
    Private Sub btnViewEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewEdit.Click
        'If a transaction is selected, load it up into the FrmTransaction.

        If trvTransactions.SelectedNode Is Nothing Then
            'If nothing is selected, show an error message.
            MessageBox.Show("Please select a transaction to View or Edit", "No transaction selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)

        ElseIf TypeOf trvTransactions.SelectedNode.Tag Is Transaction Then
            'If the tag IS a Transaction, figure out what screen to load up.
            Dim frmTemp As Form
            ' Both tempTrans and the DirectCast calls below refer to the same tagged transaction.
            Dim tempTrans As Transaction = trvTransactions.SelectedNode.Tag

            ' These warnings only inform. No branch here exits, so the type switch below still
            ' runs.
            Select Case tempTrans.AdditionalInfoType
                Case AdditionalInfoType.AssetPurchase
                    MessageBox.Show("This transaction was created to record the addition of an asset." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be edited manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "Please change the asset record instead as that modification will also update purchase transactions.", "Do not modify transaction", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Case AdditionalInfoType.AssetSale
                    MessageBox.Show("This transaction was created to record the sale of an asset or part of an asset." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be edited manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the sale and reprocess it.", "Do not modify transaction", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Case AdditionalInfoType.CapitalReturn
                    MessageBox.Show("This transaction was created to record the effects of a capital return for an asset." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be edited manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the capital return event and reprocess it.", "Do not modify transaction", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Case AdditionalInfoType.Demerger
                    MessageBox.Show("This transaction was created to record the effects of a demerger (spin-off)." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be edited manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the demerger event and reprocess it.", "Do not modify transaction", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Case AdditionalInfoType.ScripForScrip
                    MessageBox.Show("This transaction was created to record the effects of a scrip for scrip rollover." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be edited manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the scrip for scrip rollover event and reprocess it.", "Do not modify transaction", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Case AdditionalInfoType.MarkToMarket
                    MessageBox.Show("This transaction was created to record the effects of a mark to market event." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be edited manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the mark to market event and reprocess it.", "Do not modify transaction", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Case AdditionalInfoType.Depreciation
                    MessageBox.Show("This transaction was created to record the effects of depreciation processing." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be edited manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please modify the depreciation event.", "Do not modify transaction", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End Select

            ' The edit form is chosen by transaction type and given the transaction ID.
            Select Case DirectCast(trvTransactions.SelectedNode.Tag, Transaction).Type
                Case TransactionType.GeneralJournal
                    frmTemp = New FrmGeneralJournal(DirectCast(trvTransactions.SelectedNode.Tag, Transaction).ID)
                Case TransactionType.OpeningBalance
                    ' Opening balances are stopped here before any form is created.
                    MessageBox.Show("Opening Balance transactions cannot be edited.", "Cannot Edit", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Case TransactionType.CashPayment
                    frmTemp = New FrmCashPayment(DirectCast(trvTransactions.SelectedNode.Tag, Transaction).ID)
                Case TransactionType.CashReceipt
                    frmTemp = New FrmCashReceipt(DirectCast(trvTransactions.SelectedNode.Tag, Transaction).ID)
            End Select

            ' frmTemp is only set when the type matched one of the three editable cases above.
            If Not frmTemp Is Nothing Then
                Dim mainForm As FrmMain
                ' MdiParent is assigned to a FrmMain variable, so this form must be shown as an
                ' MDI child of FrmMain for ShowChild to be reached.
                mainForm = Me.MdiParent
                mainForm.ShowChild(frmTemp)
            End If

        ElseIf TypeOf trvTransactions.SelectedNode.Tag Is LineItem Then
            'If a line item is selected, give the option to open the parent node
            Dim dlgDefault As DialogResult = MessageBox.Show("It looks like you have selected a Line Item." & vbCrLf & vbCrLf & "Would you like to view and edit the Transaction containing this Line Item?", "View / Edit Transaction?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            'If the user says yes, get the parent node and run this sub.
            If dlgDefault = Windows.Forms.DialogResult.Yes Then
                ' Selecting the parent raises AfterSelect, so the details switch to the
                ' transaction. The repeated call then takes the Transaction branch, because every
                ' line-item node's parent is a transaction node.
                trvTransactions.SelectedNode = (trvTransactions.SelectedNode.Parent)
                btnViewEdit_Click(Nothing, Nothing)
            End If

        Else
            'Any other thing that can be entered into the tree is a string. Ignore these.
            MessageBox.Show("Please select a Transaction to View / Edit.", "Please select a Transaction", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Reached when the selected node's Tag is neither a Transaction nor a LineItem.
            Exit Sub
        End If


    End Sub


    ''' <summary>
    ''' Reverses the selected transaction after a chain of prompts, and any No ends it. First it
    ''' checks the selection and swaps a line item for its parent. Then it warns about automatically
    ''' created transactions, earlier reversals, dividend-linked reversals (always blocked) and
    ''' end-of-period transactions. A final confirmation comes before Reverse(True) runs and the
    ''' tree reloads.
    ''' </summary>
    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click
        'If a transaction is selected, reverse it.

        If trvTransactions.SelectedNode Is Nothing OrElse trvTransactions.SelectedNode.Tag Is Nothing Then
            'If nothing is selected, show an error message.
            MessageBox.Show("Please select a Transaction to reverse.", "No Transaction Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A node with no Tag cannot be reversed, so the handler stops before any cast.
            Exit Sub
        ElseIf TypeOf trvTransactions.SelectedNode.Tag Is LineItem Then
            'Do not allow line items to be reversed.  Rather, give the option to reverse the 
            'parent transacton.
            If MessageBox.Show("You have selected a Line Item.  Individual Line Items cannot be reversed." & vbCrLf & vbCrLf & "Would you like to reverse the Transaction containing this line item?", "Line Item Selected.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'If user selects yes, make the parent node the selected node and move on.
                trvTransactions.SelectedNode = trvTransactions.SelectedNode.Parent
            Else : Exit Sub
            End If
        End If

        ' t and trans hold the same tagged transaction; the checks below use both names.
        Dim t As Transaction = CType(trvTransactions.SelectedNode.Tag, Transaction)
        Dim trans As Transaction = trvTransactions.SelectedNode.Tag

        ' For each automatically created kind, answering No cancels. Yes only moves on to the
        ' remaining checks, which can still stop the reversal.
        Select Case (trans.AdditionalInfoType)
            Case AdditionalInfoType.AssetPurchase
                If MessageBox.Show("This transaction was created to record the addition of an asset." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be reversed manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "Please change remove the asset record instead as that modification will also update purchase transactions." & vbCrLf & vbCrLf & "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            Case AdditionalInfoType.AssetSale
                If (MessageBox.Show("This transaction was created to record the sale of an asset or part of an asset." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be reversed manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the sale and reprocess it." & vbCrLf & vbCrLf & "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No) Then
                    Exit Sub
                End If

            Case AdditionalInfoType.CapitalReturn
                If MessageBox.Show("This transaction was created to record the effects of a capital return for an asset." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be reversed manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the capital return event and reprocess it." & vbCrLf & vbCrLf & "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            Case AdditionalInfoType.Demerger
                If MessageBox.Show("This transaction was created to record the effects of a demerger (spin-off)." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be reversed manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the demerger event and reprocess it." & vbCrLf & vbCrLf & "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            Case AdditionalInfoType.ScripForScrip
                If MessageBox.Show("This transaction was created to record the effects of a scrip for scrip rollover." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be reversed manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the scrip for scrip rollover event and reprocess it." & vbCrLf & vbCrLf & "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            Case AdditionalInfoType.MarkToMarket
                If MessageBox.Show("This transaction was created to record the effects of a mark to market event." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be reversed manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please reverse the mark to market event and reprocess it." & vbCrLf & vbCrLf & "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            Case AdditionalInfoType.Depreciation
                If MessageBox.Show("This transaction was created to record the effects of depreciation processing." & vbCrLf & vbCrLf & "Automatically generated transactions like this should not be reversed manually," & vbCrLf & "because changes made to the transaction will not be reflected in the asset record." & vbCrLf & vbCrLf & "If the transaction appears to have been incorrect, please modify the depreciation event." & vbCrLf & vbCrLf & "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

        End Select

        ' A transaction that is already reversed may be reversed again, but only after an explicit
        ' Yes.
        If t.Reversed Then
            'If the transaction selected to be reversed is already reversed, display
            'an error message.
            If MessageBox.Show("This transaction has already been reversed at some previous time." & vbCrLf & vbCrLf & "Would you like continue and process another reversal for this transaction?", "Already Reversed.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Reversing a reversal product is also allowed after confirmation, unless the dividend
        ' check below blocks it.
        If t.IsProductOfReversal Then
            'If the transaction selected to be reversed is the product of a reversal, display
            'an error message.
            If MessageBox.Show("This transaction is the product of the reversal of another transaction." & vbCrLf & vbCrLf & "Would you like continue and process a reversal of this transaction?", "Product of Past Reversal.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The dividend rule runs after the warnings above. For example, for an already reversed
        ' dividend transaction the user can answer Yes to the Already Reversed prompt and still be
        ' stopped here with nothing changed.
        If t.Reversed AndAlso Not t.DividendTagID Is Nothing AndAlso t.DividendTagID.Trim.Length > 0 Then
            'Cannot revers eit by definition.
            MessageBox.Show("This transaction was originally created as part of entering a dividend or distribution." & vbCrLf & vbCrLf & "It has already been reversed. Because of the associated dividend or distribution record, no furher reversal of this transaction is possible", "Already Reversed", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        ElseIf t.IsProductOfReversal AndAlso Not t.DividendTagID Is Nothing AndAlso t.DividendTagID.Trim.Length > 0 Then
            MessageBox.Show("This transaction was originally created as part of reversing a dividend or distribution transaction." & vbCrLf & vbCrLf & "Because of the associated dividend or distribution record, no furher reversal of this transaction is possible", "Dividend or Distribution Reversal", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' End-of-period transactions get one more Yes/No prompt; Yes still lets the reversal go
        ' ahead.
        If t.IsYearEndTransaction Then
            If MessageBox.Show("This transaction was created as part of and end of financial period rollover process." & vbCrLf & vbCrLf & "Reversing this transaction is likely to cause severe errors, therefore you should not reverse this transaction." & vbCrLf & vbCrLf & "Reverse?", "End of period transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Reverse(True) reports success as a Boolean. The tree is reloaded in both outcomes, so it
        ' shows whatever Reverse changed.
        If MessageBox.Show("Are you sure you would like to process a reversal transaction for: " & t.ID & "?", "Reverse?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            'If the reversal process works fine..
            If t.Reverse(True) Then
                'Don't really need anything here.
            Else
                'Some error message has occurred.
                MessageBox.Show("The selected transaction could not be reversed.", "Reversal Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'Reload the transaction list.
            LoadTree()
        End If

    End Sub

    ''' <summary>
    ''' Prints the selected transaction, or the parent of a selected line item. It fills a report
    ''' data set with one row per line item and sets the header, reference, bank, card, dates, type,
    ''' reversal flags, memo and debit/credit total parameters. The filled report then opens in a
    ''' separate viewer form.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        'If a transaction is selected, print it out.

        If trvTransactions.SelectedNode Is Nothing OrElse trvTransactions.SelectedNode.Tag Is Nothing Then
            'If nothing is selected, show an error message.
            MessageBox.Show("Please select a Transaction to print.", "No Transaction Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A missing selection or an untagged node is stopped before the wait cursor is set.
            Exit Sub
        ElseIf TypeOf trvTransactions.SelectedNode.Tag Is LineItem Then
            'Do not allow line items to be printed.  Rather, give the option to print the 
            'parent transacton.
            If MessageBox.Show("You have selected a Line Item.  Individual Line Items cannot be printed." & vbCrLf & vbCrLf & "Would you like to print the Transaction containing this line item?", "Line Item Selected.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'If user selects yes, make the parent node the selected node and move on.
                trvTransactions.SelectedNode = trvTransactions.SelectedNode.Parent
            Else : Exit Sub
            End If
        End If

        'Section below creates a report based on the selected transaction.

        Me.Cursor = Cursors.WaitCursor

        ' At this point the selected node is a transaction node, either as chosen or after moving
        ' up from a line item.
        Dim transPrint As Transaction = trvTransactions.SelectedNode.Tag
        ' A new data set is filled for each print, so rows from earlier prints never carry over.
        Dim repLines As New SingleTransactionReportLines

        For Each lItem As LineItem In transPrint.LineItems.Items
            ' NewRow gives a row with the table's schema. Every column name assigned below must
            ' exist in that table.
            Dim drLine As DataRow = repLines.Tables(0).NewRow
            drLine.Item("AccountNumber") = GlobalValues.CurrentEntity.AccountCollection.GetAccount(lItem.AccountNumber).ToString
            If Not (lItem.AssetIDList Is Nothing OrElse lItem.AssetIDList.Count <= 0) Then
                ' As in the details view, only the first asset ID of the line item is printed.
                drLine.Item("Asset") = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(lItem.AssetIDList.Item(0)).ToString
            End If
            ' A blank investor or tax ID leaves that column unset in the row, rather than looking
            ' up an empty ID.
            If Not (lItem.InvestorID.Trim.Length = 0) Then
                drLine.Item("Investor") = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(lItem.InvestorID).ToString
            End If
            If Not (lItem.TaxID.Trim.Length = 0) Then
                drLine.Item("Tax") = GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(lItem.TaxID).ToString
            End If
            ' Debits fill DRAmount and every other type fills CRAmount; the unused column shows
            ' "-". So a 100 debit prints as 100 under DR and "-" under CR.
            If lItem.LineItemType = LineItemType.Debit Then
                drLine.Item("DRAmount") = FormatAsLocalCurrency(lItem.Amount, 2)
                drLine.Item("CRAmount") = "-"
            Else
                drLine.Item("DRAmount") = "-"
                drLine.Item("CRAmount") = FormatAsLocalCurrency(lItem.Amount, 2)
            End If
            'leave amount.
            drLine.Item("Amount") = ""
            ' These columns are filled with empty strings so that every column in the row holds a
            ' value.
            drLine.Item("Type") = ""
            drLine.Item("Reconciled") = ""
            repLines.Tables(0).Rows.Add(drLine)
        Next

        Dim transRep As New SingleTransactionReport
        ' The filled line table is attached first, and the header and totals then follow as named
        ' parameters.
        transRep.SetDataSource(repLines)

        'Get the parameter values.
        Dim strHeader As String = GlobalValues.CurrentEntity.Name
        transRep.SetParameterValue("Header", strHeader)

        ' The sub-header joins the enum member name and the ID, such as CashPayment, a colon and
        ' the transaction ID.
        Dim strSubHeader As String = [Enum].GetName(GetType(TransactionType), (transPrint).Type) & ": " & transPrint.ID
        transRep.SetParameterValue("SubHeader", strSubHeader)

        ' A missing reference prints as "-". An empty string is passed through unchanged.
        Dim strReferenceNumber As String = "-"
        If Not transPrint.ReferenceNumber Is Nothing Then
            strReferenceNumber = transPrint.ReferenceNumber
        End If
        transRep.SetParameterValue("ReferenceNumber", strReferenceNumber)

        Dim strTotalAmount As String = FormatAsLocalCurrency((transPrint).TotalAmount, 2)
        transRep.SetParameterValue("TotalAmount", strTotalAmount)

        Dim strBankAccountPrompt As String = ""
        Dim strBankAccount As String = ""
        ' The bank prompt and name are both set only when a bank account ID is present, otherwise
        ' both print blank.
        If Not (transPrint.BankAccountID Is Nothing OrElse transPrint.BankAccountID.Trim.Equals("")) Then
            strBankAccountPrompt = "Bank Account"
            strBankAccount = GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(transPrint.BankAccountID).ToString
        End If
        transRep.SetParameterValue("BankAccountPrompt", strBankAccountPrompt)
        transRep.SetParameterValue("BankAccount", strBankAccount)

        Dim strBusinessCardPrompt As String = ""
        Dim strBusinessCard As String = ""
        ' Payee or payer is printed only for cash payments and receipts. Other types that have a
        ' card ID still print blank prompt and name.
        If Not (transPrint.BusinessCardID Is Nothing OrElse transPrint.BusinessCardID.Trim.Length = 0) Then
            If (transPrint.Type = TransactionType.CashPayment) Then
                strBusinessCardPrompt = "Paid to:"
                strBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(transPrint.BusinessCardID).ToString
            ElseIf (transPrint.Type = TransactionType.CashReceipt) Then
                strBusinessCardPrompt = "Paid by:"
                strBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(transPrint.BusinessCardID).ToString
            End If
        End If
        transRep.SetParameterValue("BusinessCardPrompt", strBusinessCardPrompt)
        transRep.SetParameterValue("BusinessCard", strBusinessCard)

        transRep.SetParameterValue("DateMarked", transPrint.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
        transRep.SetParameterValue("DateCreated", transPrint.DateCreated.ToString("d", GlobalValues.CurrentEntity.CultureInfo))

        ' Each of the four transaction types gets its own prompt for the journal type. Opening
        ' balances print "-" for both values.
        Select Case transPrint.Type
            Case TransactionType.OpeningBalance
                transRep.SetParameterValue("PaymentReceiptJournalTypePrompt", "-")
                transRep.SetParameterValue("PaymentReceiptJournalType", "-")
            Case TransactionType.GeneralJournal
                transRep.SetParameterValue("PaymentReceiptJournalTypePrompt", "Journal Type")
                transRep.SetParameterValue("PaymentReceiptJournalType", transPrint.PaymentReceiptJournalType)
            Case TransactionType.CashReceipt
                transRep.SetParameterValue("PaymentReceiptJournalTypePrompt", "Receipt Type")
                transRep.SetParameterValue("PaymentReceiptJournalType", transPrint.PaymentReceiptJournalType)
            Case TransactionType.CashPayment
                transRep.SetParameterValue("PaymentReceiptJournalTypePrompt", "Payment Type")
                transRep.SetParameterValue("PaymentReceiptJournalType", transPrint.PaymentReceiptJournalType)
        End Select

        ' The report shows the reversal flags as the words yes and no.
        If transPrint.Reversed Then
            transRep.SetParameterValue("Reversed", "yes")
        Else : transRep.SetParameterValue("Reversed", "no")
        End If

        If transPrint.IsProductOfReversal Then
            transRep.SetParameterValue("IsReversal", "yes")
        Else : transRep.SetParameterValue("IsReversal", "no")
        End If

        ' The memo is passed as is, with no trimming.
        transRep.SetParameterValue("Memo", transPrint.Memo)

        'Set the credit and debit total values.
        Dim decDebitTotal As Decimal
        ' Both totals start at zero, and every item that is not a Debit counts as credit, the same
        ' rule as the rows. For example, debits of 100 and 50 and a credit of 150 give DebitTotal
        ' 150 and CreditTotal 150.
        Dim decCreditTotal As Decimal
        For Each item As LineItem In transPrint.LineItems.Items
            If item.LineItemType = LineItemType.Debit Then
                decDebitTotal = decDebitTotal + item.Amount
            Else
                decCreditTotal = decCreditTotal + item.Amount
            End If
        Next
        ' The totals are formatted the same way as the row amounts, so the columns line up in
        ' style.
        transRep.SetParameterValue("DebitTotal", FormatAsLocalCurrency(decDebitTotal, 2))
        transRep.SetParameterValue("CreditTotal", FormatAsLocalCurrency(decCreditTotal, 2))

        ' The viewer is shown modeless, so this form stays usable while the report is open.
        Dim repDlg As New FrmReportView
        repDlg.crvViewer.ReportSource = transRep
        repDlg.Show()

        ' The wait cursor is restored only after the viewer has been opened.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Checking appends the notation key to the current caption, and unchecking resets it to a
    ''' fixed caption, so the key appears at most once. Either change reloads the tree, because
    ''' IncludeTransaction reads this box.
    ''' </summary>
    Private Sub chkShowReversed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowReversed.CheckedChanged
        'When this is checked, some information should appear in the check box summarising what the (R)
        'and (PR) notations mean.  When the box is unchecked, this information should be restored
        'to a typical caption.

        If chkShowReversed.Checked Then
            'Append a note to the caption indicating how to interpret the notations.
            Me.chkShowReversed.Text &= "  (R)-Reversed (PR)-Product of Reversal"
        Else : chkShowReversed.Text = "Show Reversed Transactions"
        End If

        'Reload the Transaction Tree.
        LoadTree()

    End Sub

    ''' <summary>
    ''' Shows the extra information linked to the selected transaction, or to a line item's parent.
    ''' A transaction tagged with a dividend opens the dividend form modally with its date, bank
    ''' account and card. Otherwise one of five information messages is shown by kind, and other
    ''' kinds show nothing.
    ''' </summary>
    Private Sub btnViewEditAdditionalInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewEditAdditionalInfo.Click
        'Based on what transaction is selected, view or edit the additional information
        'associated with it.

        If trvTransactions.SelectedNode Is Nothing OrElse trvTransactions.SelectedNode.Tag Is Nothing Then
            'If nothing is selected, show an error message.
            MessageBox.Show("Please select which Transaction's additional information you would like to use", "No Transaction Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Stops before any cast when nothing usable is selected.
            Exit Sub
        End If

        Dim t As Transaction
        ' A line item's parent node is always tagged with its Transaction, so this lookup gives
        ' the owning transaction.
        If TypeOf trvTransactions.SelectedNode.Tag Is LineItem Then
            'If the user has selected a Line Item, edit the additional info of the parent Transaction.
            t = CType(trvTransactions.SelectedNode.Parent.Tag, Transaction)
        ElseIf TypeOf trvTransactions.SelectedNode.Tag Is Transaction Then
            t = CType(trvTransactions.SelectedNode.Tag, Transaction)
        End If

        ' t stays Nothing when the selected Tag is neither a Transaction nor a LineItem.
        If t Is Nothing Then
            MessageBox.Show("The selected transaction could not be loaded", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A non-blank dividend tag takes priority over AdditionalInfoType.
        If Not t.DividendTagID Is Nothing AndAlso t.DividendTagID.Trim.Length > 0 Then
            'If this transaction is tagged to a Dividend, open the Frm Dividend.

            Dim d As Dividend = GlobalValues.CurrentEntity.DividendCollection.GetObjectById(t.DividendTagID)

            ' The dividend is found by the transaction's tag ID, and the form is opened with the
            ' dividend ID and the transaction ID.
            Dim frmTemp As New FrmDividend(d.ID, t.ID)
            frmTemp.Date = t.DateMarked
            frmTemp.BankAccountID = t.BankAccountID
            frmTemp.CardID = t.BusinessCardID
            ' ShowDialog blocks until the dividend form closes. The tree is not reloaded here, but
            ' the Activated handler reloads it when this form regains focus.
            frmTemp.ShowDialog()

        Else
            'Based on the type of transaction it is, tell the user 
            'what kind of info is included with this type of transaction.
            Select Case t.AdditionalInfoType
                ' Only these five kinds have a message. Mark to market, depreciation and any other
                ' kind pass through without any message.
                Case AdditionalInfoType.AssetPurchase
                    MessageBox.Show("This transaction was created to record the addition of an asset.", "Additonal information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Case AdditionalInfoType.AssetSale
                    MessageBox.Show("This transaction was created to record the sale of an asset or part of an asset.", "Additonal information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Case AdditionalInfoType.CapitalReturn
                    MessageBox.Show("This transaction was created to record the effects of a capital return for an asset.", "Additonal information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Case AdditionalInfoType.Demerger
                    MessageBox.Show("This transaction was created to record the effects of a demerger (spin-off).", "Additonal information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Case AdditionalInfoType.ScripForScrip
                    MessageBox.Show("This transaction was created to record the effects of a scrip for scrip rollover.", "Additonal information", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End Select
        End If

    End Sub

    ''' <summary>
    ''' A new sort order needs a full rebuild, since LoadTree takes its order from
    ''' SortedListOfTransactions.
    ''' </summary>
    Private Sub cbxSortBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSortBy.SelectedIndexChanged

        LoadTree()

    End Sub
End Class
