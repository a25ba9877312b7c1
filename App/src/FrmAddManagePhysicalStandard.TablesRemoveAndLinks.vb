Partial Public Class FrmAddManagePhysicalStandard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both radio handlers set the other button. The chain stops because CheckedChanged is raised
    ''' only when Checked actually changes. The parent selector is enabled exactly when Yes is
    ''' checked.
    ''' </summary>
    Private Sub _RBttnImpNO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _RBttnImpNO.CheckedChanged
        If _RBttnImpNO.Checked Then
            _AssetParentSelector1.Enabled = False
            _RBttnImpYes.Checked = False
        Else
            _AssetParentSelector1.Enabled = True
            _RBttnImpYes.Checked = True
        End If
    End Sub

    Private Sub _RBttnImpYes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _RBttnImpYes.CheckedChanged
        If Me._RBttnImpYes.Checked Then
            _AssetParentSelector1.Enabled = True
            _RBttnImpNO.Checked = False
        Else
            _AssetParentSelector1.Enabled = False
            _RBttnImpNO.Checked = True
        End If
    End Sub

#Region "Allocations"

    Private Sub AllocationChaged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim decTotalAllocation As Decimal = 0
        Dim objPenultiumateRow As AllocationPercentageLine
        ' The typed loop variable casts every control in the panel, so pnlAssetAllocation must
        ' hold only AllocationPercentageLine rows. CDec parses with the current culture, and an
        ' empty or non-numeric entry throws and is counted as zero.
        For Each objPenultiumateRow In pnlAssetAllocation.Controls
            Try
                decTotalAllocation += CDec(objPenultiumateRow.vtxPercentage.Text)
            Catch ex As Exception
                ' Setting Text raises TextChanged, so this handler runs again nested inside the
                ' loop. Both runs count the row as 0, and the outer run writes txtTotal last.
                objPenultiumateRow.vtxPercentage.Text = "0.00"
            End Try
        Next

        ' The total is only shown rounded to two places; nothing here requires it to be 100.
        txtTotal.Text = Utilities.FormatNumber(decTotalAllocation, 2, True)
    End Sub

    Private Sub OwnershipAllocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim decTotalAllocation As Decimal = 0
        Dim objPenultiumateRow As AllocationPercentageLine
        ' Same rules as the asset allocation total, applied to the ownership rows.
        For Each objPenultiumateRow In Me.PnlOwnsershipTable.Controls
            Try
                decTotalAllocation += CDec(objPenultiumateRow.vtxPercentage.Text)
            Catch ex As Exception
                objPenultiumateRow.vtxPercentage.Text = "0.00"
            End Try
        Next

        Me.TBxOwnershipTotal.Text = Utilities.FormatNumber(decTotalAllocation, 2, True)

    End Sub

    Private Sub LoadOwnershipTable()

        PnlOwnsershipTable.Controls.Clear()
        Dim cardCurrent As BusinessCard

        For Each cardCurrent In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly

            Dim objAlloctionRow As New AllocationPercentageLine
            objAlloctionRow.lblAllocationCategoryName.Text = cardCurrent.CardName
            ' Rows are stacked 24 pixels apart by their index, so the third row sits at y = 48.
            ' Ownership rows are indented 40 pixels.
            objAlloctionRow.Location = New Point(40, (PnlOwnsershipTable.Controls.Count * 24))
            ' The handler is attached and the row added to the panel before its text is set below.
            ' Each assignment therefore recomputes the total with this row already counted, and
            ' the last row's assignment leaves the full total.
            AddHandler objAlloctionRow.vtxPercentage.TextChanged, AddressOf OwnershipAllocationChanged 'need to make an event for changing any of them and so it need to add up
            PnlOwnsershipTable.Controls.Add(objAlloctionRow)

            If Not ClassVariableobjCurrentAsset Is Nothing Then                          'if there is an asset being edited then get the correct allocations
                Dim decAllocation As Decimal = ClassVariableobjCurrentAsset.GetOwnershipPercentage(cardCurrent.ID)
                ' A zero share is written as "0.00" to match new rows. Non-zero shares use
                ' Decimal.ToString, which keeps the stored scale and the current culture rather
                ' than two places.
                If decAllocation <> 0 Then
                    objAlloctionRow.vtxPercentage.Text = decAllocation.ToString
                Else
                    objAlloctionRow.vtxPercentage.Text = "0.00"
                End If
            Else
                objAlloctionRow.vtxPercentage.Text = "0.00"
            End If

        Next
    End Sub

    Private Sub LoadAssetAllocationsTable()         'load asset allocations'
        pnlAssetAllocation.Controls.Clear()
        txtTotal.Text = "0.00"
        Dim assetalloc As AssetAllocationUnit
        'initially loads the allocations table with zero percentages
        For Each assetalloc In GlobalValues.CurrentEntity.AssetAllocationTable.SortedList
            Dim objAlloctionRow As New AllocationPercentageLine
            objAlloctionRow.lblAllocationCategoryName.Text = assetalloc.Name
            ' Text is set before the handler is attached, so filling rows does not recompute. The
            ' defaults below do fire it, and the call at the end covers the rest.
            objAlloctionRow.vtxPercentage.Text = "0.00"
            objAlloctionRow.Location = New Point(0, (pnlAssetAllocation.Controls.Count * 24))            'stacks the allocations in the area
            AddHandler objAlloctionRow.vtxPercentage.TextChanged, AddressOf AllocationChaged            'need to make an event for changing any of them and so it need to add up
            pnlAssetAllocation.Controls.Add(objAlloctionRow)
        Next

        If ClassVariableobjCurrentAsset Is Nothing Then                          'if there is no asset being edited then load the default allocations for the asset class
            'now load the default allocations for this asset class
            Dim assetclassActive As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber)     'get the asset class currently looking at
            Dim assetalloc2 As AssetAllocationUnit
            For Each assetalloc2 In assetclassActive.DefaultAssetAllocationTable.SortedList()                       'gets all the default allocations
                Dim objAllocationRow As AllocationPercentageLine
                For Each objAllocationRow In pnlAssetAllocation.Controls        'finds the matching row
                    ' Rows are matched by display name. Rows with no matching entry stay at 0.00,
                    ' and every row carrying a duplicated name gets the same value.
                    If objAllocationRow.lblAllocationCategoryName.Text.Equals(assetalloc2.Name) Then
                        objAllocationRow.vtxPercentage.Text = Utilities.FormatNumber(assetalloc2.Percentage, 2, True)          'found correct row
                    End If
                Next
            Next
        Else                                                        'if there is an asset being edited then add its allocations
            'now load the allocations for this asset
            Dim assetalloc2 As AssetAllocationUnit
            For Each assetalloc2 In ClassVariableobjCurrentAsset.AssetAllocationTable.SortedList()                       'gets all the allocations of the asset
                Dim objAllocationRow As AllocationPercentageLine
                For Each objAllocationRow In pnlAssetAllocation.Controls        'finds the matching row
                    If objAllocationRow.lblAllocationCategoryName.Text.Equals(assetalloc2.Name) Then
                        objAllocationRow.vtxPercentage.Text = Utilities.FormatNumber(assetalloc2.Percentage, 2, True)          'found correct row
                    End If
                Next
            Next
        End If

        ' Recomputes once from all rows so txtTotal matches the panel whatever fired above.
        AllocationChaged(Nothing, Nothing)      'need to update the allocation text

    End Sub
#End Region

#Region "UserDefined"

    Private Sub LoadUserDefinedValues()
        Me.pnlUserDefined.Controls.Clear()          'clear the user defined controls

        Dim objAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)   'getts currently active asset class

        Dim objUserDefined As UserDefined
        ' Only fields marked Displayed get a row; values of other fields are not shown or touched
        ' here.
        For Each objUserDefined In objAssetClass.UserDefinedCollection 'each user defined object
            If objUserDefined.Displayed Then                    'if it is supposed to be displayed
                Dim objuserdef As New UserDefinedDisplay        'create object to display
                objuserdef.lblKey.Text = objUserDefined.Label               'set up its label
                objuserdef.Location = New Point(0, (pnlUserDefined.Controls.Count * 24))        'load it into the table
                Me.pnlUserDefined.Controls.Add(objuserdef)

            End If
        Next

        If Not ClassVariableobjCurrentAsset Is Nothing Then
            Dim strValue As String
            Dim objUserDefData As UserDefinedDisplay
            ' Values are looked up by the label text of each row, so a field's label must equal
            ' its key in UserDefinedTable. Nothing leaves the box as it is.
            For Each objUserDefData In pnlUserDefined.Controls
                strValue = ClassVariableobjCurrentAsset.UserDefinedTable.Item(objUserDefData.lblKey.Text)     'copy the data from the user defined table
                If Not strValue Is Nothing Then
                    objUserDefData.txtValue.Text = strValue
                End If
            Next
        End If

        ' Zero rows means the class has no displayed fields.
        If pnlUserDefined.Controls.Count = 0 Then               'no userdefined being displayed
            Me.lblUserDefInfo.Text = "(none of the fields are assigned to be displayed)"
            Me.lblUserDefInfo.Visible = True
        Else
            Me.lblUserDefInfo.Visible = False
        End If

    End Sub

#End Region

#Region "Add  and remove"

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me._FrmBusinessCardPicker = New FrmBusinessCardPicker
        Me._FrmBusinessCardPicker.SetReferencedControl(Me.LbxtenantsInCommon)
        Me._FrmBusinessCardPicker.ShowDialog()

    End Sub
    Private Sub _FrmBusinessCardPicker_selectionComplete(ByRef Argsform As System.Windows.Forms.Form) Handles _FrmBusinessCardPicker.selectionComplete
        _FrmBusinessCardPicker.Visible = False
        System.GC.ReRegisterForFinalize(_FrmBusinessCardPicker)
    End Sub

    Private Sub _FrmBusinessCardPicker_Cancel(ByRef Argsform As System.Windows.Forms.Form) Handles _FrmBusinessCardPicker.Cancel
        _FrmBusinessCardPicker.Visible = False
        System.GC.ReRegisterForFinalize(_FrmBusinessCardPicker)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If Not Me.LbxtenantsInCommon.SelectedItem Is Nothing Then
            ' Items in this list are cast to BusinessCard; any other item type throws here.
            Dim ownername As String = CType(Me.LbxtenantsInCommon.SelectedItem, BusinessCard).CardName

            ' Only Yes removes; No and Cancel both leave the list unchanged.
            Dim dlgResult As DialogResult = System.Windows.Forms.MessageBox.Show("Are you sure that you want to remove " & ownername & " from the list ?", "Manage Invest", System.Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If dlgResult = DialogResult.Yes Then
                Me.LbxtenantsInCommon.Items.Remove(Me.LbxtenantsInCommon.SelectedItem)
            End If
        Else            'if no tenants are selected then display this to the user
            System.Windows.Forms.MessageBox.Show("Please select a tenant to be removed.", "No Tenant Selected", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub


    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        If Not ClassVariableobjCurrentAsset Is Nothing Then
            Dim objFinder As New FrmTenant(Me.LBxTenants, ClassVariableobjCurrentAsset, Nothing)
            objFinder.ShowDialog()
        Else                                            'if the asset has no ID because it hasn't been saved yet
            ' A new empty PhysicalAsset is created so the tenant form has an asset to attach to.
            ' From here on objCurrentAsset is not Nothing, so the rest of the form, including the
            ' depreciation link, treats it as the asset being edited.
            ClassVariableobjCurrentAsset = New PhysicalAsset
            Dim objFinder As New FrmTenant(Me.LBxTenants, ClassVariableobjCurrentAsset, Nothing)  'send the asset through
            objFinder.ShowDialog()
        End If

    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked

        If Not Me.LBxTenants.SelectedItem Is Nothing Then
            Dim strtenantname As String = CType(Me.LBxTenants.SelectedItem, AssetTenant).Card.ToString
            Dim dlgResult As DialogResult = System.Windows.Forms.MessageBox.Show("Are you sure that you want to remove " & strtenantname & " from the list ?", "Confirmation", System.Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If dlgResult = DialogResult.Yes Then
                Me.LBxTenants.Items.Remove(Me.LBxTenants.SelectedItem)
            End If

        Else    'if they press remove, but there is no tenant selected
            System.Windows.Forms.MessageBox.Show("Please select a Tenant from the list and try again.", "Invalid Tenant Selection", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Order: the asset's depreciation transactions are reversed first, then the partial-payment
    ''' transactions of each improvement, then those of the asset itself. After that the
    ''' improvements are taken out of the asset collection, and last the sale record and the asset.
    ''' The improvements are read from the asset, so the asset must still hold them when these loops
    ''' run.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        'need to remove the asset from its collection and from the tree and maybe set the selected node = null
        Dim objParentAssset As PhysicalAsset
        If Not Me.trvItems.SelectedNode Is Nothing Then
            If TypeOf (Me.trvItems.SelectedNode.Tag) Is PhysicalAsset Then
                If MessageBox.Show("Are you sure you want to remove " & CType(Me.trvItems.SelectedNode.Tag, Asset).ShortName & " ?", "Confirm Remove", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
                objParentAssset = CType(Me.trvItems.SelectedNode.Tag, PhysicalAsset)            'get the parent asset

                'now to remove any depreciation transactions which are for this asset
                Dim transactionToRemove As Transaction
                Dim boolTransactionNeedsreversing As Boolean = False
                Dim strMemo() As String
                Dim transactionID As String
                ' Reverse(True) can change TransactionCollection.Items, so after each reversal the
                ' For Each is left and the scan starts again from the first transaction. The loop
                ' ends only after a full pass reverses nothing, and each reversal costs another
                ' full pass.
                Do

                    boolTransactionNeedsreversing = False

                    For Each transactionToRemove In GlobalValues.CurrentEntity.TransactionCollection.Items
                        If transactionToRemove.Memo.StartsWith("Processing of Depreciation for") Then            'if the transaction is a depreciation transaction then check which asset it is for
                            ' A depreciation transaction is matched by the text after its last
                            ' colon. For example, "Processing of Depreciation for A:B:42" splits
                            ' into three parts and only "42" is compared with the asset ID. A memo
                            ' with no colon gives one part and is skipped.
                            strMemo = transactionToRemove.Memo.Split(":".ToCharArray)
                            If strMemo.Length > 1 Then

                                transactionID = strMemo(strMemo.Length - 1).ToString
                                If transactionID.Equals(objParentAssset.ID) Then
                                    transactionToRemove.Reverse(True)
                                    boolTransactionNeedsreversing = True
                                    Exit For            'transactions have been changed, so start again
                                End If
                            End If

                        End If
                    Next
                Loop Until boolTransactionNeedsreversing = False     'keep going until should get correct result back


                If objParentAssset.AllImprovements.Count > 0 Then                              'if there are improvements


                    Dim objimprovement As PhysicalAsset
                    For Each objimprovement In objParentAssset.AllImprovements      'each improvement

                        Dim objTransaction As Transaction
                        Dim objpartialPayment As PartialPayment

                        ' Removing a partial payment changes FullTable while its Values are being
                        ' enumerated. So after each match both loops are left and the scan
                        ' restarts from the first transaction. A payment whose TransactionID
                        ' matches no transaction in the collection is never removed, which is what
                        ' lets the loop end.
                        Do      'need two loops because if I removed a partial payment that was not the last, then the for each loop will fail
                            boolTransactionNeedsreversing = False
                            For Each objTransaction In GlobalValues.CurrentEntity.TransactionCollection.Items
                                For Each objpartialPayment In objimprovement.PartialPayments.FullTable.Values
                                    If objpartialPayment.TransactionID.Equals(objTransaction.ID) Then
                                        objTransaction.Reverse(True)
                                        objimprovement.PartialPayments.Remove(objpartialPayment.PayDate, objpartialPayment.TransactionID)
                                        boolTransactionNeedsreversing = True
                                        Exit For
                                    End If
                                Next
                                If boolTransactionNeedsreversing Then Exit For          'need a second for each loop to purge the entire asset
                            Next
                        Loop Until boolTransactionNeedsreversing = False

                    Next
                End If

                'loop through the partial payments of the asset and reverse their transactions
                Do
                    Dim objTransaction As Transaction
                    Dim objpartialPayment As PartialPayment
                    boolTransactionNeedsreversing = False
                    For Each objTransaction In GlobalValues.CurrentEntity.TransactionCollection.Items
                        For Each objpartialPayment In objParentAssset.PartialPayments.FullTable.Values
                            If objpartialPayment.TransactionID.Equals(objTransaction.ID) Then
                                objTransaction.Reverse(True)
                                objParentAssset.PartialPayments.Remove(objpartialPayment.PayDate, objpartialPayment.TransactionID)
                                boolTransactionNeedsreversing = True
                                Exit For
                            End If
                        Next
                        If boolTransactionNeedsreversing Then Exit For          'need a second for each loop to purge the entire asset
                    Next

                Loop Until boolTransactionNeedsreversing = False    'end loop when no transactions need reversing


                'remove the improvements
                Dim objAsset As Asset                  'makes sure that even when the improvement is removed from the collection it will still be removed

                ' Same restart pattern. AssetCollection.Remove changes Items, so each removal ends
                ' the pass, and passes repeat until no improvement is found in the collection.
                ' Matching uses Asset.Equals.
                Do                  'this loop will ensure that no matter what the asset will get removed
                    boolTransactionNeedsreversing = False
                    For Each objAsset In GlobalValues.CurrentEntity.AssetCollection.Items
                        For Each improvement As Asset In objParentAssset.AllImprovements
                            If objAsset.Equals(improvement) Then       'remove the improvement from the asset collection

                                GlobalValues.CurrentEntity.AssetCollection.Remove(objAsset)
                                boolTransactionNeedsreversing = True
                                Exit For
                            End If
                        Next
                        If boolTransactionNeedsreversing Then Exit For          'need a second for each loop to purge the entire asset
                    Next

                Loop Until boolTransactionNeedsreversing = False

                Dim assetitem As Asset
                ' Exit For after each Remove stops enumerating a collection that has just changed.
                ' The sale record scan sits inside the asset loop, so it runs again for each asset
                ' visited before the selected one; once the record is gone those extra scans find
                ' nothing.
                For Each assetitem In GlobalValues.CurrentEntity.AssetCollection.Items
                    Dim salerecord As SaleRecord
                    For Each salerecord In GlobalValues.CurrentEntity.SaleRecordCollection.Items
                        If salerecord.Equals(objParentAssset.SaleRecord) Then       'removes the sales record for the asset
                            GlobalValues.CurrentEntity.SaleRecordCollection.Remove(salerecord)
                            Exit For        'no need to go any further because it has been removed
                        End If
                    Next

                    If assetitem.Equals(objParentAssset) Then       'removes the asset from its collection
                        GlobalValues.CurrentEntity.AssetCollection.Remove(assetitem)
                        Exit For        'no further removal is required
                    End If

                Next

                Utilities.ClearControls(grpMain)
            Else
                MessageBox.Show("Please select an asset to remove and try again.", "Please Select Asset", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Please select an asset to remove and try again.", "Please Select Asset", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' These run on every path, including the two where nothing was removed, so the tree is
        ' redrawn and the form state reset either way.
        Me.DrawTree()           'refresh the tree
        Me.FormState = Nothing         'reset this to get the default load
        Me.SelectedNode = Nothing      'reset this to get the default load
    End Sub


#End Region

#Region "Validation code"

    Private Sub _CbxtaxOnPurchasePrice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cboTaxOnPurchasePrice.SelectedIndexChanged

        ' The exact-type test does not accept subclasses of ConsumptionTax, unlike the TypeOf
        ' tests used when the partial payment is built. Tax is price times percentage over 100,
        ' e.g. 200,000 at 10 gives 20,000. The amount is worked out only when the tax choice
        ' changes, not when the price changes.
        If Me.cboTaxOnPurchasePrice.SelectedItem.GetType Is GetType(ConsumptionTax) Then
            Dim objTax As ConsumptionTax = CType(Me.cboTaxOnPurchasePrice.SelectedItem, ConsumptionTax)         'get tax
            Dim dblTaxAmount As Decimal = cbxPurchasePrice.DecimalValue * (objTax.Percentage / 100)                ' work out the tax from the percentage
            cbxTaxAmountOnPurchase.DecimalValue = dblTaxAmount
        Else            'there is no tax
            cbxTaxAmountOnPurchase.DecimalValue = 0
        End If


    End Sub

    Private Sub _CmbxTaxOnCost_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cboTaxOnCostOfAcquisition.SelectedIndexChanged


        If Me.cboTaxOnCostOfAcquisition.SelectedItem.GetType Is GetType(ConsumptionTax) Then

            ' Same rule on the cost of acquisition, e.g. 5,000 at 15 gives 750.
            Dim dblTaxAmount As Decimal = cbxCostOfAcq.DecimalValue * (CType(Me.cboTaxOnCostOfAcquisition.SelectedItem, ConsumptionTax).Percentage / 100)
            cbxTaxAmtOnCostOfAcquisition.DecimalValue = dblTaxAmount
        Else
            cbxTaxAmtOnCostOfAcquisition.DecimalValue = 0           'no tax selected
        End If

    End Sub

    Private Sub AutoUpdate_CuBxValue(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim decPurchase As Decimal = cbxPurchasePrice.DecimalValue
        Dim dectaxpurchase As Decimal = cbxTaxAmountOnPurchase.DecimalValue
        Dim decAcquisition As Decimal = cbxCostOfAcq.DecimalValue
        Dim dectaxAcquisition As Decimal = cbxTaxAmtOnCostOfAcquisition.DecimalValue
    End Sub

#End Region

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        If Not Me.LBxTenants.SelectedItem Is Nothing Then
            Dim objFinder As New FrmTenant(Me.LBxTenants, ClassVariableobjCurrentAsset, CType(Me.LBxTenants.SelectedItem, AssetTenant))
            objFinder.ShowDialog()
        Else    'if there is no tenant selected
            System.Windows.Forms.MessageBox.Show("Please select a Tenant from list and try again.", "Invalid Tenant Selection", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub lnkLblAddPartialPayment_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLblAddPartialPayment.LinkClicked

        Dim objAddPartialPayment As New FrmAddPartialPayment(ClassVariableobjCurrentAsset)
        objAddPartialPayment.ShowDialog()

    End Sub


    ''' <summary>
    ''' boolobjCurrentAssetUsedFlag tells CurrentPhysicalAssetDepreciationScheduleGotUpdated what to
    ''' do with the asset it gets back. True replaces objCurrentAsset and saves it after validation;
    ''' False only replaces objTempCurrentAsset.
    ''' </summary>
    Private Sub LnkLblDpSchReqd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkLblDpSchReqd.LinkClicked

        'There needs to be a selected asset which needs to have the dep schedule adding too
        If Not ClassVariableobjCurrentAsset Is Nothing Then                    'asset being manipulated to have dep schedule added
            boolobjCurrentAssetUsedFlag = True
            Dim objAddDeprSched As FrmAddManageDepreciationSchedule = New FrmAddManageDepreciationSchedule(ClassVariableobjCurrentAsset)
            AddHandler objAddDeprSched.CurrentPhysicalAssetDepreciationScheduleGotUpdated, AddressOf Me.CurrentPhysicalAssetDepreciationScheduleGotUpdated
            objAddDeprSched.ShowDialog()
        ElseIf Not ClassVariableObjTempCurrentAsset Is Nothing Then              'an new asset has already been started (probably because it is inbetween and has threw a warning.
            ' The flag is True here too, so the returned asset becomes objCurrentAsset and is
            ' saved if validation passes.
            boolobjCurrentAssetUsedFlag = True
            Dim objAddDeprSched As FrmAddManageDepreciationSchedule = New FrmAddManageDepreciationSchedule(ClassVariableObjTempCurrentAsset)
            AddHandler objAddDeprSched.CurrentPhysicalAssetDepreciationScheduleGotUpdated, AddressOf Me.CurrentPhysicalAssetDepreciationScheduleGotUpdated
            objAddDeprSched.ShowDialog()
        Else            'a new one never started so validate the current panel and go from there
            If ValidateInformation() Then           'check that the information is OK
                boolobjCurrentAssetUsedFlag = False      'not to use the current asset becuase it isn't created yet
                Dim objTempAsset As PhysicalAsset = CreateNewAssetObject()               'creates a new phsyical asset object
                Dim objtempPayment As New PartialPayment                   'creates an initial partial payment
                'only copy in the tax IDs of the taxes that are selected
                If TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax AndAlso TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax Then
                    objtempPayment = New PartialPayment(dctAcquisitionDate.DateValue, cbxPurchasePrice.DecimalValue, CType(cboTaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID, cbxTaxAmountOnPurchase.DecimalValue, cbxCostOfAcq.DecimalValue, _
                                            CType(cboTaxOnCostOfAcquisition.SelectedItem, ConsumptionTax).ID, cbxTaxAmtOnCostOfAcquisition.DecimalValue)
                ElseIf TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax AndAlso Not TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax Then
                    objtempPayment = New PartialPayment(dctAcquisitionDate.DateValue, cbxPurchasePrice.DecimalValue, CType(cboTaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID, cbxTaxAmountOnPurchase.DecimalValue, cbxCostOfAcq.DecimalValue, _
                           "", cbxTaxAmtOnCostOfAcquisition.DecimalValue)
                ElseIf Not TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax AndAlso TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax Then
                    objtempPayment = New PartialPayment(dctAcquisitionDate.DateValue, cbxPurchasePrice.DecimalValue, "", cbxTaxAmountOnPurchase.DecimalValue, cbxCostOfAcq.DecimalValue, _
                                           CType(cboTaxOnCostOfAcquisition.SelectedItem, ConsumptionTax).ID, cbxTaxAmtOnCostOfAcquisition.DecimalValue)
                ElseIf Not TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax AndAlso Not TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax Then
                    objtempPayment = New PartialPayment(dctAcquisitionDate.DateValue, cbxPurchasePrice.DecimalValue, "", cbxTaxAmountOnPurchase.DecimalValue, cbxCostOfAcq.DecimalValue, _
                                   "", cbxTaxAmtOnCostOfAcquisition.DecimalValue)
                End If

                ' The payment is keyed by the acquisition date.
                objTempAsset.PartialPayments.AddPartialPayment(dctAcquisitionDate.DateValue, objtempPayment)        'adds the partial payment to the asset
                'this gets the object ready to have depreciation schedules added too which will be the relevant ID and details etc
                ClassVariableObjTempCurrentAsset = objTempAsset                       'the asset will be saved at the end of the depreciation schedules having been worked on
                Dim objAddDeprSched As FrmAddManageDepreciationSchedule = New FrmAddManageDepreciationSchedule(ClassVariableObjTempCurrentAsset)
                AddHandler objAddDeprSched.CurrentPhysicalAssetDepreciationScheduleGotUpdated, AddressOf Me.CurrentPhysicalAssetDepreciationScheduleGotUpdated
                objAddDeprSched.ShowDialog()        'opens up the form

            End If

        End If
    End Sub

    Private Sub _ChbxDepreciationReqd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDepreciationReqd.CheckedChanged
        If Me.chkDepreciationReqd.Checked Then
            Me.LnkLblDpSchReqd.Enabled = True           'enable link to deperication schedule
            ' For a DateTime, Nothing is DateTime.MinValue, so this tests for an unset date.
            If Me.dctInstallAndReadyForUse.DateValue = Nothing Then             'ther is no install and ready for use date entered
                'MessageBox tell the user that an install and ready for use date needs to be enetered
                System.Windows.Forms.MessageBox.Show("Please enter a value for install and ready for use date before working on depreciation.", "Install and ready for use date not entered", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Unchecking raises this handler again with Checked False, which disables the
                ' link.
                Me.chkDepreciationReqd.Checked = False                  'uncheck the depreciation box
            End If
        Else
            Me.LnkLblDpSchReqd.Enabled = False
        End If
    End Sub
    'event handler for when a current dep schedule has been changed and then in a sub form it needs to be systncronised to this form
    Public Sub CurrentPhysicalAssetDepreciationScheduleGotUpdated(ByRef eventArgsPhysicalAsset As PhysicalAsset)
        'the object is to :Set the current asset to be the one you just got back from the depreciation schedule
        ' ValidateInformation
        'then save
        If boolobjCurrentAssetUsedFlag Then                       'current asset is the focus of the depreciation schedule so
            ClassVariableobjCurrentAsset = eventArgsPhysicalAsset
            ' The returned asset replaces objCurrentAsset even when validation fails; only the
            ' Update into AssetCollection depends on it.
            If Me.ValidateInformation Then
                GlobalValues.CurrentEntity.AssetCollection.Update(ClassVariableobjCurrentAsset)
            End If
        Else        'current asset wasn't the asset being pointed to, so keep the temporary asset which had the depreciation schedule added


            ClassVariableObjTempCurrentAsset = eventArgsPhysicalAsset        'just updates the asset
        End If

    End Sub

    Private Sub LinkLblList_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        'this will link to the revaluation list form...
        If Not ClassVariableobjCurrentAsset Is Nothing Then
            Dim objFrmRevaluationsHistory As New FrmRevaluationsHistory(ClassVariableobjCurrentAsset)
            objFrmRevaluationsHistory.Show()
        End If
    End Sub


    Private Sub _DCAcquisition_DateChanged1(ByVal dteDateValue As System.DateTime) Handles dctAcquisitionDate.DateChanged
        ' Transaction and bank account controls are shown only for an acquisition date on or after
        ' the start of the period; unset or earlier dates hide them.
        If Me.dctAcquisitionDate.DateValue = Nothing OrElse Me.dctAcquisitionDate.DateValue < GlobalValues.CurrentEntity.StartOfPeriod Then
            Me.Label9.Visible = False
            Me.Label10.Visible = False
            Me.cbxTransactionToGenerate.Visible = False
            Me.cboBankAccounts.Visible = False
        Else
            Me.Label9.Visible = True
            Me.Label10.Visible = True
            Me.cbxTransactionToGenerate.Visible = True
            Me.cboBankAccounts.Visible = True

        End If

        ' In Add mode any install date before year 1000 counts as unset and is overwritten with
        ' the acquisition date. In other modes only DateTime.MinValue is overwritten.
        If Me.dctInstallAndReadyForUse.DateValue = Nothing OrElse (Me.dctInstallAndReadyForUse.DateValue.Year < 1000 AndAlso Me.Mode = FormMode.Add) Then
            'makes the date the same as the acquisition date when there is no other date set
            Me.dctInstallAndReadyForUse.DateValue = Me.dctAcquisitionDate.DateValue
        End If

    End Sub
End Class
