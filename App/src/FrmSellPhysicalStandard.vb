''' <summary>
''' Records the sale of a physical master asset of one asset class together with its improvements,
''' shows past sales, and reverses them. Load fills the lookup combos and a tree of sold assets, and
''' btnSell switches to Add mode. Picking an asset in cmbSaleAsset builds one row per asset and per
''' depreciation item in pnlAssetDetails. The price, cost-of-sale and tax fields set the amount to
''' allocate, and UpdateTotals splits the gain or loss using the chosen rule. btnAddSale then writes
''' a SaleRecord and a journal Transaction and stamps the sale date. AssetClassNumber must be set
''' before Load, and Asset, RuleID and strTaxID hold state the handlers share.
''' </summary>
Public Class FrmSellPhysicalStandard

    ''' <summary>
    ''' Holds the value behind Mode. ValidateInput reads it directly, so it must always be changed
    ''' through the Mode setter, which also switches the buttons and groups.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' Filters both the tree and the sale list to one asset class. DrawTree looks the class up by
    ''' this value and uses its Name, so it has to match an existing class before the form loads.
    ''' </summary>
    Private strAssetClassNumber As String
    ''' <summary>
    ''' Built up by the Heading setter from the parts of the heading after its first hyphen. Each
    ''' set appends to whatever it already holds.
    ''' </summary>
    Private StrAssetname As String
    ''' <summary>
    ''' ID of the capital gain rule chosen in cmbDiscountMethod, or an empty string when none is
    ''' chosen. UpdateTotals finds the rule by this ID rather than reading the combo.
    ''' </summary>
    Private strRuleID As String
    ''' <summary>
    ''' The master asset currently being sold or viewed. It is set by cmbSaleAsset, by a tree
    ''' selection and by btnReverse. While it is Nothing, UpdateTotals, the rule handler and the
    ''' sale-date check do nothing.
    ''' </summary>
    Private objAsset As PhysicalAsset
    ''' <summary>
    ''' ID of the consumption tax last used to compute the cost-of-sale tax. btnAddSale copies it
    ''' into the sale record, but that value is replaced when a ConsumptionTax is selected at save
    ''' time.
    ''' </summary>
    Private strTaxID As String

#Region " Properties "

    ''' <summary>
    ''' Gets or sets the caption in Label1. Setting it also feeds StrAssetname as a side effect.
    ''' </summary>
    Public Property Heading() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Dim i As Integer = 0
            ' Parts from index 1 onward are joined without separators. For example, "Sell - Plant
            ' - Equipment" splits into "Sell ", " Plant " and " Equipment", which adds " Plant
            ' Equipment".
            For Each strPart As String In Value.Split("-".ToCharArray)
                If i >= 1 Then
                    StrAssetname &= strPart
                End If
                i += 1
            Next
            Label1.Text = Value
        End Set
    End Property

    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property

    Public Property RuleID() As String
        Get
            Return strRuleID
        End Get
        Set(ByVal Value As String)
            strRuleID = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the same field that parts of this class also read directly as objAsset, so both
    ''' names always refer to one object.
    ''' </summary>
    Public Property Asset() As PhysicalAsset
        Get
            Return objAsset
        End Get
        Set(ByVal value As PhysicalAsset)
            objAsset = value
        End Set
    End Property

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Loads the form. Every combo gets a "-- Select --" entry at index 0, and the rest of the form
    ''' treats index 0 as "nothing chosen", either by testing SelectedIndex &lt;&gt; 0 or by testing
    ''' TypeOf on the selected item.
    ''' </summary>
    Private Sub FrmSellPhysicalStandard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Links the help page to this form and its controls.
        Utilities.CascadeHelp(Me, "SellingPhysicalAssets.htm")


        'Draw the treeview and initialise the form
        DrawTree()
        ' View mode enables the tree and disables the summary and detail panels until an asset is
        ' chosen.
        Mode = FormMode.View

        cmbDiscountMethod.Items.Add("-- Select --")

        For Each ObjDisMethod As CapitalGainRule In GlobalValues.CurrentEntity.CapitalGainRuleCollection.Items
            cmbDiscountMethod.Items.Add(ObjDisMethod)
        Next
        ' Selecting index 0 raises cmbDiscountMethod_SelectedIndexChanged. That handler returns at
        ' once while Asset is still Nothing.
        cmbDiscountMethod.SelectedIndex = 0

        'Add a blank item to the bank account combo box
        cmbBankAccount.Items.Clear()
        cmbBankAccount.Items.Add("-- Select --")
        For Each objBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            cmbBankAccount.Items.Add(objBank)
        Next
        ' Bank accounts are matched later by GLAccountNumber, which is the value stored in
        ' SaleRecord.BankAccountID.
        cmbBankAccount.SelectedIndex = 0

        'Add a blank item to the Tax type combo box
        cmbCostTaxType.Items.Clear()
        cmbCostTaxType.Items.Add("-- Select --")
        For Each ObjTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbCostTaxType.Items.Add(ObjTax)
        Next
        ' Selecting index 0 runs cmbCostTaxType_SelectedIndexChanged, which sets the cost tax
        ' amount to zero.
        cmbCostTaxType.SelectedIndex = 0

        'Detail selection combo box
        FillSellAssetList()

    End Sub

    ''' <summary>
    ''' Lists the master physical assets of this class whose status is Current. The tree shows only
    ''' Sold ones, so calling both after a sale or a reversal moves the asset from one list to the
    ''' other.
    ''' </summary>
    Public Sub FillSellAssetList()
        cmbSaleAsset.Items.Clear()
        cmbSaleAsset.Items.Add("-- Select --")
        For Each objAsst As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            ' Only master assets are listed. Their improvements are added to the sale
            ' automatically when the master is selected.
            If TypeOf objAsst Is PhysicalAsset AndAlso objAsst.AssetClassNumber = AssetClassNumber Then
                If DirectCast(objAsst, PhysicalAsset).IsMaster Then
                    If objAsst.Status = AssetStatus.Current Then
                        cmbSaleAsset.Items.Add(objAsst)
                    End If
                End If
            End If
        Next
        ' Index 0 keeps the placeholder selected. cmbSaleAsset_SelectedIndexChanged does nothing
        ' for it.
        cmbSaleAsset.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Setting the mode switches the visible buttons and enabled groups. Only Add and View are
    ''' handled, and any other value just stores the mode.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            enuMode = Value

            Select Case Value
                ' Add mode hides the navigation buttons and locks the tree, so the user cannot
                ' switch assets halfway through entering a new sale.
                Case FormMode.Add         ' Form is in use to add a new asset
                    btnCancel.Visible = True
                    btnAddSale.Visible = True
                    btnSell.Visible = False
                    btnReverse.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    trvItems.Enabled = False

                    ' Removes the rows of any previously shown asset, so the totals loops only
                    ' ever see rows for the asset about to be chosen.
                    pnlAssetDetails.Controls.Clear()

                    Utilities.ClearControls(grpSaleDetails)
                    Utilities.ClearControls(grpSummary)

                    grpSaleDetails.Enabled = True
                    grpAssetDetails.Enabled = True
                    grpSummary.Enabled = True

                    PnlSaleDetails.Enabled = True
                    ctrAttachments.Enabled = True

                ' View mode does not clear any fields. trvItems_AfterSelect fills them after
                ' switching to this mode.
                Case FormMode.View        ' Form is in use to view the details of an asset

                    btnCancel.Visible = False
                    btnAddSale.Visible = False
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnSell.Visible = True
                    btnReverse.Visible = True
                    trvItems.Enabled = True
                    grpSaleDetails.Enabled = True
                    grpAssetDetails.Enabled = False
                    grpSummary.Enabled = False

                    PnlSaleDetails.Enabled = False
                    ctrAttachments.Enabled = False

            End Select

        End Set
    End Property

#End Region

#Region " Tree View Events and Functions "

    ''' <summary>
    ''' Rebuilds the tree with one root for the asset class and one child per sold master asset of
    ''' that class. The root has no Tag, so selecting it clears the form.
    ''' </summary>
    Private Sub DrawTree()

        trvItems.Nodes.Clear()

        'Root node is the asset class
        Dim objAssetClass As AssetClass
        ' The result is used without a check. An AssetClassNumber with no matching class fails on
        ' the Name access below.
        objAssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)
        Dim rootNode As New TreeNode(" All " & objAssetClass.Name & " Sold")

        ' The loop variable named Asset hides the Asset property inside this loop, so Asset here
        ' is each collection item and not the form's current asset.
        For Each Asset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

            If TypeOf Asset Is PhysicalAsset AndAlso Asset.AssetClassNumber = AssetClassNumber Then
                If DirectCast(Asset, PhysicalAsset).IsMaster Then
                    If Asset.Status = AssetStatus.Sold Then
                        Dim tempNode As New TreeNode(Asset.ShortName)
                        ' The Tag carries the asset object that AfterSelect, btnReverse and
                        ' SaveChanges read back from the selected node.
                        tempNode.Tag = Asset
                        rootNode.Nodes.Add(tempNode)
                    End If
                End If
            End If

        Next

        ' Add the initial Node
        trvItems.Nodes.Add(rootNode)

        ' Expands every node in the treeView
        trvItems.ExpandAll()

    End Sub

    ''' <summary>
    ''' Adds each direct improvement as a child node tagged with its asset. It then recurses into
    ''' that improvement's own improvements, so nested improvements appear at their true depth under
    ''' pNode.
    ''' </summary>
    Private Sub AddImprovementNodes(ByRef ArgsPhysicalAss As PhysicalAsset, ByRef pNode As TreeNode)

        Dim tempNode As TreeNode
        For Each ImpAsset As PhysicalAsset In ArgsPhysicalAss.DirectImprovements
            tempNode = New TreeNode(ImpAsset.ShortName)
            tempNode.Tag = ImpAsset
            pNode.Nodes.Add(tempNode)
            If ImpAsset.DirectImprovements.Count > 0 Then
                AddImprovementNodes(ImpAsset, tempNode)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shows a past sale. When the node's Tag is a PhysicalAsset, this fills the summary from its
    ''' SaleRecord, rebuilds the detail rows from the stored inner lines, and recomputes the
    ''' allocation totals. Any other node clears the form.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        'Clear the panel
        pnlAssetDetails.Controls.Clear()
        Utilities.ClearControls(grpSaleDetails)
        Utilities.ClearControls(grpSummary)

        ' Process the selected node
        If Not trvItems.SelectedNode.Tag Is Nothing Then
            'add control which shows the information of the selected item

            If TypeOf trvItems.SelectedNode.Tag Is PhysicalAsset Then
                ' Switching to View first matters, because View does not clear the fields filled
                ' in below.
                Mode = FormMode.View

                'Get the information regarding the sale for this asset
                Asset = (CType(trvItems.SelectedNode.Tag, PhysicalAsset))

                'Display the information in the summary section
                dteSaleDate.DateValue = Asset.SaleRecord.SaleDate
                curSalePrice.DecimalValue = Asset.SaleRecord.SalePricePerUnit
                curTotal.DecimalValue = Asset.SaleRecord.CapitalGainLossTotal
                curLossTaxable.DecimalValue = Asset.SaleRecord.CapGainLossTaxable
                curLossNonTaxable.DecimalValue = Asset.SaleRecord.CapGainLossNonTaxable
                curCostSale.DecimalValue = Asset.SaleRecord.CostOfSaleExTax

                For Each objBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                    ' BankAccountID holds a GL account number, so the matching is done on
                    ' GLAccountNumber. If several accounts match, the last one wins.
                    If objBank.GLAccountNumber = Asset.SaleRecord.BankAccountID Then
                        cmbBankAccount.SelectedItem = objBank
                    End If
                Next

                curCostTaxAmount.DecimalValue = Asset.SaleRecord.TotalTaxOnSale
                For Each ObjTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
                    ' Matched by tax ID. An empty TaxIDOnCostOfSale, as saved when no tax type was
                    ' chosen, matches no tax and leaves the combo as it is.
                    If ObjTax.ID = Asset.SaleRecord.TaxIDOnCostOfSale Then
                        cmbCostTaxType.SelectedItem = ObjTax
                    End If
                Next

                If Asset.SaleRecord.CapitalGainRule IsNot Nothing Then
                    ' Setting SelectedItem raises cmbDiscountMethod_SelectedIndexChanged. What
                    ' that handler does depends on Asset and on whether the combo is enabled.
                    cmbDiscountMethod.SelectedItem = Asset.SaleRecord.CapitalGainRule
                End If

                'display the information in the detail panel
                Dim XPos As Integer = 0
                Dim YPos As Integer = 0
                For Each obj As Object In Asset.SaleRecord.InnerLines
                    ' InnerLines mixes two kinds of line, and each is turned back into the
                    ' matching row control. Any other object type is skipped.
                    If TypeOf obj Is SellPhysicalInnerLine Then
                        Dim objinnerLine As SellPhysicalInnerLine = CType(obj, SellPhysicalInnerLine)
                        Dim objsellLine As New SellPhysicalLine
                        With objinnerLine
                            objsellLine.lblAssetName.Text = .Name
                            objsellLine.dteAcquisition.DateValue = .DateOfAquisition
                            objsellLine.curCost.DecimalValue = .Cost
                            objsellLine.curAccumulatedDepreciation.DecimalValue = .AccumulatedDepreciation
                            objsellLine.curWDV.DecimalValue = .WrittenDownValue
                            objsellLine.curSaleAllocation.DecimalValue = .SalePriceAllocation
                        End With
                        objsellLine.Location = New System.Drawing.Point(XPos, YPos)
                        pnlAssetDetails.Controls.Add(objsellLine)
                        ' Each asset row moves the next row down 96 pixels, and each depreciation
                        ' row moves it down 27.
                        YPos += 96
                    ElseIf TypeOf obj Is DepreciationItemInnerLine Then
                        Dim objdepInnerLine As DepreciationItemInnerLine = CType(obj, DepreciationItemInnerLine)
                        Dim objdepItemLine As New DepreciationItemLine
                        With objdepInnerLine
                            objdepItemLine.lblDepreciationName.Text = .Name
                            objdepItemLine.dteDepreciatedTo.DateValue = .DepreciatedThroughTo
                            objdepItemLine.curCost.DecimalValue = .Cost
                            objdepItemLine.curAccumulatedDepreciation.DecimalValue = .AccumulatedDepreciation
                            objdepItemLine.curWDV.DecimalValue = .WrittenDownValue
                            objdepItemLine.curSaleAllocation.DecimalValue = .SalePriceAllocation
                        End With
                        objdepItemLine.Location = New System.Drawing.Point(XPos, YPos)
                        pnlAssetDetails.Controls.Add(objdepItemLine)
                        YPos += 27
                    End If
                Next


                'Get the Total cost from all the panels
                For Each ctrlObj As Control In pnlAssetDetails.Controls
                    If TypeOf ctrlObj Is SellPhysicalLine Then
                        Dim objSellLine As SellPhysicalLine = CType(ctrlObj, SellPhysicalLine)
                        curTotalCost.DecimalValue += objSellLine.curCost.DecimalValue
                    End If
                Next

                '''Finally display the Accumulated depreciation and WDV of all the items
                curAccumulatedDepreciation.DecimalValue = Asset.AccumulatedDepreciation
                curWDV.DecimalValue = Asset.WrittenDownValue
                For Each improvement As PhysicalAsset In Asset.AllImprovements
                    curAccumulatedDepreciation.DecimalValue += improvement.AccumulatedDepreciation
                    curWDV.DecimalValue += improvement.WrittenDownValue
                Next

                ' Recomputes curTotalAllocated and curDifference from the rebuilt rows. The gain
                ' or loss fields it also sets are then replaced by the stored figures below.
                UpdateTotals()
                ' Show the gain or loss figures stored with the sale, not recalculated ones.
                curLossTaxable.DecimalValue = Asset.SaleRecord.CapGainLossTaxable
                curLossNonTaxable.DecimalValue = Asset.SaleRecord.CapGainLossNonTaxable
                curTotal.DecimalValue = Asset.SaleRecord.CapitalGainLossTotal

                ' Attachments are enabled and tied to the selected asset even in View mode.
                ctrAttachments.Enabled = True
                ctrAttachments.SetLinkedObject(Asset)

            Else

                'Clear the panel
                pnlAssetDetails.Controls.Clear()
                Utilities.ClearControls(grpSaleDetails)
                Utilities.ClearControls(grpSummary)

            End If

        Else

            'Clear the panel
            pnlAssetDetails.Controls.Clear()
            Utilities.ClearControls(grpSaleDetails)
            Utilities.ClearControls(grpSummary)

        End If

    End Sub


    ''' <summary>
    ''' Checks and applies a capital gain rule. A real rule can be chosen only once a sale price and
    ''' sale date exist, and the user must confirm any rule the asset fails. The chosen rule, or
    ''' none, is then copied into RuleID and every asset row's combo.
    ''' </summary>
    Private Sub cmbDiscountMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiscountMethod.SelectedIndexChanged

        If Me.Asset Is Nothing Then
            ' Skip this code.
        Else

            ' A disabled combo changes only from code, such as the tree selection, and then no
            ' checks or copying happen.
            If cmbDiscountMethod.Enabled = False Then
                Return
            End If

            'test applicability of rule
            If cmbDiscountMethod.SelectedIndex <> 0 Then
                If Convert.ToDouble(curSalePrice.DecimalValue) <> 0 Then
                    If dteSaleDate.DateValue <> Date.MinValue Then
                        Dim ObjCapRule As CapitalGainRule = DirectCast(cmbDiscountMethod.SelectedItem, CapitalGainRule)
                        ' The rule is checked against the stored asset instance fetched by ID,
                        ' using the entered date and price. A non-blank returned string holds the
                        ' reasons the rule does not apply.
                        Dim strTest As String = ObjCapRule.RuleApplicableToWithErrorString(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.Asset.ID), dteSaleDate.DateValue, curSalePrice.DecimalValue)
                        If strTest.Trim.Length > 0 Then
                            Dim str As New System.Text.StringBuilder
                            str.Append(ObjCapRule.NameOfMethod + " looks like it is not applicable to selling " + cmbSaleAsset.SelectedItem.ToString + " on " + dteSaleDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + " for " + Utilities.FormatAsLocalCurrency(curSalePrice.DecimalValue, 2) + " because " + vbNewLine + strTest)
                            str.Append(vbNewLine + vbNewLine + "Do you wish to apply this rule anyway?")
                            ' Answering No drops back to "-- Select --" through the nested event
                            ' described above. Yes keeps the rule even though it failed the check.
                            If MessageBox.Show(str.ToString, "Capital Gain Rule Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                                cmbDiscountMethod.SelectedIndex = 0
                                Return
                            End If
                        End If
                    Else
                        MessageBox.Show("Please enter a sale date before selecting a capital gain rule.", "Select Capital Gain Rule", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        cmbDiscountMethod.SelectedIndex = 0
                    End If
                Else
                    MessageBox.Show("Please enter a sale price before selecting a capital gain rule.", "Select Capital Gain Rule", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cmbDiscountMethod.SelectedIndex = 0
                End If
            End If


            '' If applicable then apply to all the selected assets
            If TypeOf cmbDiscountMethod.SelectedItem Is CapitalGainRule Then
                RuleID = DirectCast(cmbDiscountMethod.SelectedItem, CapitalGainRule).ID
                For Each ctrl As System.Windows.Forms.Control In pnlAssetDetails.Controls
                    If TypeOf ctrl Is SellPhysicalLine Then
                        Dim objSellLine As SellPhysicalLine = CType(ctrl, SellPhysicalLine)
                        objSellLine.cmbDiscountMethod.SelectedItem = DirectCast(cmbDiscountMethod.SelectedItem, CapitalGainRule)
                    End If
                Next
                UpdateTotals()
            Else
                ' Runs when the selection is "-- Select --". The totals are not recomputed here.
                RuleID = ""
                For Each ctrl As System.Windows.Forms.Control In pnlAssetDetails.Controls
                    If TypeOf ctrl Is SellPhysicalLine Then
                        Dim objSellLine As SellPhysicalLine = CType(ctrl, SellPhysicalLine)
                        objSellLine.cmbDiscountMethod.SelectedIndex = 0
                    End If
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Recomputes the allocation and gain figures. It adds up the sale allocation of the asset
    ''' rows, sets the remaining difference, and splits the gain or loss between taxable and
    ''' non-taxable using the rule whose ID is in RuleID. It is called from each handler that
    ''' changes a price, a cost, a tax amount, an allocation or the rule.
    ''' </summary>
    Public Sub UpdateTotals()
        If Me.Asset Is Nothing Then
            ' Skip this code.
        Else
            'calculate total cost and write down value
            curTotalAllocated.Text = "$ 0.00"
            ' Only asset rows count toward the allocated total. Allocations typed on depreciation
            ' rows are not added here.
            For Each ctrl As Control In pnlAssetDetails.Controls
                If TypeOf ctrl Is SellPhysicalLine Then
                    Dim wCtrl As SellPhysicalLine = CType(ctrl, SellPhysicalLine)
                    curTotalAllocated.DecimalValue += wCtrl.curSaleAllocation.DecimalValue
                End If
            Next
            ' btnAddSale requires this to be exactly zero. For example, 120,000 to allocate with
            ' 100,000 allocated leaves 20,000.
            curDifference.DecimalValue = curTotalToAllocate.DecimalValue - curTotalAllocated.DecimalValue

            'Now calculate capital gain / loss taxable , non taxable and total
            Dim ObjCapRule As CapitalGainRule
            ' If RuleID is empty or matches no rule, ObjCapRule stays Nothing and the whole gain
            ' is taxable. If several rules match, the last one wins.
            For Each item As CapitalGainRule In GlobalValues.CurrentEntity.CapitalGainRuleCollection.Items
                If Me.RuleID = item.ID Then
                    ObjCapRule = item
                End If
            Next

            Dim CapLossDifference As Decimal = 0
            ' Gain is measured against the cost base of the asset and its improvements. For
            ' example, allocated 150,000 against cost base 100,000 gives a difference of 50,000.
            CapLossDifference = curTotalAllocated.DecimalValue - curTotalCost.DecimalValue

            ' A loss, meaning allocated less than cost, is always wholly taxable whatever the
            ' rule. For example, 80,000 allocated against a cost of 100,000 gives -20,000 taxable
            ' and 0 non-taxable.
            If (CapLossDifference < 0) Then
                curLossTaxable.DecimalValue = CapLossDifference
                curLossNonTaxable.DecimalValue = 0
            Else
                If ObjCapRule IsNot Nothing Then
                    ' The rule fields are tried in order: indexation, then discount, then fixed
                    ' amount, and the first non-zero one is used. Indexation uses only the master
                    ' asset's PurchasePrice. For example, 150,000 allocated, a cost of 100,000, a
                    ' purchase price of 100,000 and a factor of 1.2 give 30,000 taxable and 20,000
                    ' non-taxable.
                    If ObjCapRule.IndexationToApply <> 0 Then
                        curLossTaxable.DecimalValue = curTotalAllocated.DecimalValue - (Me.Asset.PurchasePrice * ObjCapRule.IndexationToApply)
                        curLossNonTaxable.DecimalValue = CapLossDifference - curLossTaxable.DecimalValue

                    ElseIf ObjCapRule.DiscountPercentage <> 0 Then
                        ' The discount share is non-taxable. For example, a 50 percent discount on
                        ' a 50,000 gain gives 25,000 non-taxable and 25,000 taxable.
                        curLossNonTaxable.DecimalValue = CapLossDifference * (ObjCapRule.DiscountPercentage / 100)
                        curLossTaxable.DecimalValue = CapLossDifference - curLossNonTaxable.DecimalValue

                    ElseIf ObjCapRule.FixedAmount <> 0 Then
                        ' The fixed amount becomes the taxable part whatever the size of the gain,
                        ' and the rest is non-taxable. For example, 10,000 fixed on a 50,000 gain
                        ' leaves 40,000 non-taxable.
                        curLossTaxable.DecimalValue = ObjCapRule.FixedAmount
                        curLossNonTaxable.DecimalValue = CapLossDifference - curLossTaxable.DecimalValue
                    Else
                        ' Runs when the rule has no indexation, discount or fixed amount, and it
                        ' is treated the same as having no rule.
                        curLossTaxable.DecimalValue = CapLossDifference
                        curLossNonTaxable.DecimalValue = 0
                    End If
                Else
                    curLossTaxable.DecimalValue = CapLossDifference
                    curLossNonTaxable.DecimalValue = 0
                End If
            End If

            ' In every branch the two parts add back up to CapLossDifference, so the total always
            ' equals allocated minus total cost.
            curTotal.DecimalValue = curLossTaxable.DecimalValue + curLossNonTaxable.DecimalValue
        End If
    End Sub

    ''' <summary>
    ''' Processes a new sale. It checks the input and the zero allocation difference, then shows a
    ''' summary and asks for confirmation. On Yes it builds a SaleRecord and a general journal
    ''' Transaction, processes the transaction, stores the record, and stamps the sale date on the
    ''' asset and its improvements. The tree and the sale list are redrawn whether the user answers
    ''' Yes or No.
    ''' </summary>
    Private Sub btnAddSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSale.Click

        'Validate the input for the main form and ensure that all the fields required have been filled out
        Dim strError As String = ValidateInput()

        If strError = String.Empty Then
            ' The whole amount available must be allocated to the asset rows before a sale can be
            ' recorded.
            If Convert.ToDouble(curDifference.DecimalValue) = 0 Then
                'summarise the details for added sale on this asset

                'Show the user a summary of the data input, asking them for final confirmation.

                Dim strDisplay As String
                strDisplay = "The details of the sale are as follows:" + vbNewLine + vbNewLine
                strDisplay &= "Asset: " & Asset.ShortName & vbNewLine + vbNewLine
                strDisplay &= "Sale Price: " & curSalePrice.Text & vbNewLine
                strDisplay &= "Sale Date: " & dteSaleDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine + vbNewLine
                strDisplay &= "Cost of Sale: " & curCostSale.Text & vbNewLine
                If cmbCostTaxType.SelectedIndex <> 0 Then
                    strDisplay &= "Tax Type on Cost: " & DirectCast(cmbCostTaxType.SelectedItem, ConsumptionTax).ToString & vbNewLine
                End If
                strDisplay &= "Tax Amount: " & curCostTaxAmount.Text & vbNewLine
                ' The cast succeeds because ValidateInput has already rejected index 0, and every
                ' other item is a BankAccount.
                strDisplay &= "Bank Account: " & DirectCast(cmbBankAccount.SelectedItem, BankAccount).ToString & vbNewLine + vbNewLine
                strDisplay &= "Total Allocated to Sale: " & curTotalAllocated.Text & vbNewLine + vbNewLine
                strDisplay &= "Total Cost: " & curTotalCost.Text & vbNewLine
                strDisplay &= "Total Accumulated Depreciation: " & curAccumulatedDepreciation.Text & vbNewLine
                strDisplay &= "Total Written Down Value: " & curWDV.Text & vbNewLine + vbNewLine
                ' Shows "-- Select --" when no rule is chosen.
                strDisplay &= "Capital Gain Rule: " & cmbDiscountMethod.SelectedItem.ToString & vbNewLine
                strDisplay &= "Capital Gain / Loss Taxable: " & curLossTaxable.Text & vbNewLine
                strDisplay &= "Capital Gain / Loss Non Taxable: " & curLossNonTaxable.Text & vbNewLine
                strDisplay &= "Capital Gain / Loss Total: " & curTotal.Text & vbNewLine + vbNewLine
                strDisplay &= vbNewLine + "Are you sure you wish to process this sale?"

                ' On No, nothing is recorded, but the tree and the sale list below are still
                ' rebuilt.
                If MessageBox.Show(strDisplay, "Sale Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' The bank line is posted to the bank's GL account, and the asset line to the
                    ' master asset's own account.
                    Dim strBankAccountGlCode As String = DirectCast(cmbBankAccount.SelectedItem, BankAccount).GLAccountNumber
                    Dim strSellingAssetGlCode As String = Asset.AccountNumber

                    'Create a sale record for the asset
                    Dim ObjSaleRecord As New SaleRecord

                    ' The gain figures are copied as shown on screen, as last computed by
                    ' UpdateTotals.
                    ObjSaleRecord.AssetClassNumber = Asset.AssetClassNumber
                    ObjSaleRecord.SaleDate = dteSaleDate.DateValue
                    ObjSaleRecord.SalePricePerUnit = curSalePrice.DecimalValue
                    ObjSaleRecord.CapitalGainLossTotal = curTotal.DecimalValue
                    ObjSaleRecord.CapGainLossTaxable = curLossTaxable.DecimalValue
                    ObjSaleRecord.CapGainLossNonTaxable = curLossNonTaxable.DecimalValue
                    ObjSaleRecord.CostOfSaleExTax = curCostSale.DecimalValue
                    ObjSaleRecord.BankAccountID = strBankAccountGlCode

                    ' Both tax fields are set again in the tax block below, which decides the
                    ' final values.
                    ObjSaleRecord.TotalTaxOnSale = curCostTaxAmount.DecimalValue
                    ObjSaleRecord.TaxIDOnCostOfSale = strTaxID

                    'Add the Id of the assets involved in the sale.
                    ObjSaleRecord.AssetsInvolved = New ArrayList
                    ' Only the master asset's ID is recorded as involved. Its improvements are
                    ' credited in the transaction but are not listed here.
                    ObjSaleRecord.AssetsInvolved.Add(Asset.ID)

                    ' A master asset and its improvements are sold as a single unit.
                    ObjSaleRecord.TotalNumberOfUnitsSold = 1

                    ' A null rule means no rule was chosen, and AfterSelect then leaves the rule
                    ' combo alone.
                    If cmbDiscountMethod.SelectedIndex <> 0 Then
                        ObjSaleRecord.CapitalGainRule = DirectCast(cmbDiscountMethod.SelectedItem, CapitalGainRule)
                    Else
                        ObjSaleRecord.CapitalGainRule = Nothing
                    End If

                    'add all these details in the sale record for future viewing
                    Dim objinnerLine As SellPhysicalInnerLine
                    Dim objdepItem As DepreciationItemInnerLine
                    ' Saves the on-screen rows into InnerLines in panel order, so
                    ' trvItems_AfterSelect can rebuild the same layout later. The "no depreciation
                    ' items" labels match neither type and are not saved.
                    For Each obj As Control In pnlAssetDetails.Controls
                        If TypeOf obj Is SellPhysicalLine Then
                            Dim objLIne As SellPhysicalLine = CType(obj, SellPhysicalLine)
                            objinnerLine = New SellPhysicalInnerLine
                            objinnerLine.Name = objLIne.lblAssetName.Text
                            objinnerLine.DateOfAquisition = objLIne.dteAcquisition.DateValue
                            objinnerLine.Cost = objLIne.curCost.DecimalValue
                            objinnerLine.AccumulatedDepreciation = objLIne.curAccumulatedDepreciation.DecimalValue
                            objinnerLine.WrittenDownValue = objLIne.curWDV.DecimalValue
                            objinnerLine.SalePriceAllocation = objLIne.curSaleAllocation.DecimalValue
                            ObjSaleRecord.InnerLines.Add(objinnerLine)
                        ElseIf TypeOf obj Is DepreciationItemLine Then
                            Dim objLIne As DepreciationItemLine = CType(obj, DepreciationItemLine)
                            objdepItem = New DepreciationItemInnerLine
                            objdepItem.Name = objLIne.lblDepreciationName.Text
                            objdepItem.DepreciatedThroughTo = objLIne.dteDepreciatedTo.DateValue
                            objdepItem.Cost = objLIne.curCost.DecimalValue
                            objdepItem.AccumulatedDepreciation = objLIne.curAccumulatedDepreciation.DecimalValue
                            objdepItem.WrittenDownValue = objLIne.curWDV.DecimalValue
                            objdepItem.SalePriceAllocation = objLIne.curSaleAllocation.DecimalValue
                            ObjSaleRecord.InnerLines.Add(objdepItem)
                        End If
                    Next

                    Dim objProceedsTransaction As New Transaction
                    ' The transaction is dated on the sale date. DateCreated records when it was
                    ' entered.
                    objProceedsTransaction.DateMarked = dteSaleDate.DateValue
                    objProceedsTransaction.DateCreated = Date.Today.Date
                    objProceedsTransaction.Memo = "Sale of " & Asset.ShortName & " on " & objProceedsTransaction.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                    objProceedsTransaction.Type = TransactionType.GeneralJournal
                    objProceedsTransaction.PaymentReceiptJournalType = [Enum].GetName(GetType(JournalType), JournalType.Sale)
                    objProceedsTransaction.AdditionalInfoType = AdditionalInfoType.AssetSale

                    ' ObjTax stays Nothing when no tax type is chosen. It is read again only when
                    ' a paid tax amount is non-zero, which only the branch that sets it can
                    ' produce.
                    Dim ObjTax As ConsumptionTax
                    If TypeOf cmbCostTaxType.SelectedItem Is ConsumptionTax Then
                        ObjTax = DirectCast(cmbCostTaxType.SelectedItem, ConsumptionTax)
                        Dim decTotalTaxOnSale As Decimal = curCostTaxAmount.DecimalValue
                        ' The amount is recalculated only when it equals its own rounded
                        ' percentage. For example, an entered 10 at 10 percent compares against
                        ' 1.00, does not match, and stays 10.
                        If decTotalTaxOnSale = Decimal.Round(curCostTaxAmount.DecimalValue * (ObjTax.Percentage / 100), 2) Then
                            ' Calculate total tax amount.
                            decTotalTaxOnSale = curCostTaxAmount.DecimalValue * (ObjTax.Percentage / 100)
                        End If
                        ObjSaleRecord.TotalTaxOnSale = decTotalTaxOnSale
                        ' The creditable part of the tax is rounded to cents and the rest is
                        ' expensed. For example, a tax of 10 with a 50 percent input credit gives
                        ' 5 paid and 5 expensed, and with 100 percent it gives 10 paid and 0
                        ' expensed.
                        ObjSaleRecord.PaidTaxAmountOnCostOfSale = Decimal.Round(decTotalTaxOnSale * (ObjTax.InputCreditPercent / 100), 2)
                        ObjSaleRecord.ExpensedTaxAmountOnCostOfSale = decTotalTaxOnSale - ObjSaleRecord.PaidTaxAmountOnCostOfSale
                        ObjSaleRecord.TaxIDOnCostOfSale = ObjTax.ID
                    Else
                        ' Runs with no tax type chosen, so the whole entered tax amount is
                        ' expensed and none is paid.
                        Dim decTotalTaxOnSale As Decimal = curCostTaxAmount.DecimalValue
                        ObjSaleRecord.TotalTaxOnSale = decTotalTaxOnSale
                        ObjSaleRecord.ExpensedTaxAmountOnCostOfSale = decTotalTaxOnSale
                        ObjSaleRecord.PaidTaxAmountOnCostOfSale = Decimal.Zero
                        ObjSaleRecord.TaxIDOnCostOfSale = ""
                    End If

                    'Add line items involved in the selling of an asset
                    '1. Debit bank account register with sale less tax less cost of sale
                    '2. credit asset account register with sold asset's current cost price
                    '3. Credit asset class taxable account with Capital Gain / Loss Taxable
                    '4. Credit asset class non-taxable account with with Capital Gain / Loss Non-Taxable

                    Dim decBankAmount As Decimal = (curSalePrice.DecimalValue - ObjSaleRecord.ExpensedTaxAmountOnCostOfSale) - curCostSale.DecimalValue

                    ' The bank debit just above is the price minus the expensed tax minus the cost
                    ' of sale. For example, 200,000 less 0 less 5,000 gives 195,000. Every asset
                    ' line in this sale shares this ancestor list holding the master asset's ID.
                    Dim AssetAncestors As New ArrayList
                    AssetAncestors.Add(Asset.ID)

                    'Create Line Items and add them to the Transaction
                    Dim lneBankRegister As New LineItem(strBankAccountGlCode, decBankAmount, LineItemType.Debit, AssetAncestors, "", "", False, False)
                    ' Credits the asset account with the master asset's CostBase; UpdateTotals
                    ' measures the gain against it and its improvements' cost bases.
                    Dim lneAssetRegister As New LineItem(strSellingAssetGlCode, objAsset.CostBase, LineItemType.Credit, AssetAncestors, "", "", False, False)

                    'Get the Capital gain accounting numbers
                    Dim ObjAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.Asset.AssetClassNumber)
                    ' The taxable and non-taxable gain go to the asset class's two capital gain
                    ' accounts as credits. A loss goes in as a negative credit amount.
                    Dim lneAssetTaxable As New LineItem(ObjAssetClass.CapitalGainTaxableAccountNumber, curLossTaxable.DecimalValue, LineItemType.Credit, AssetAncestors, "", "", False, False)
                    Dim lneAssetNonTaxable As New LineItem(ObjAssetClass.CapitalGainNonTaxableAccountNumber, curLossNonTaxable.DecimalValue, LineItemType.Credit, AssetAncestors, "", "", False, False)

                    'If there was any tax element for this sale, add the paid portion of the sale to the Transaction object.
                    If (ObjSaleRecord.PaidTaxAmountOnCostOfSale <> Decimal.Zero) Then
                        Dim lineItemCostTaxPaid As LineItem
                        ' The paid tax line is credited to the tax's paid account. Unlike the
                        ' other lines it carries no asset ancestors, and its seventh argument is
                        ' True.
                        lineItemCostTaxPaid = New LineItem(ObjTax.PaidAccountNumber, ObjSaleRecord.PaidTaxAmountOnCostOfSale, LineItemType.Credit, Nothing, "", "", True, False)
                        objProceedsTransaction.AddLineItem(lineItemCostTaxPaid)
                    End If

                    'Add the rest of the line items.
                    objProceedsTransaction.AddLineItem(lneBankRegister)
                    ' Line items are added in this order: paid tax, bank, master asset, each
                    ' improvement, then the two gain lines.
                    objProceedsTransaction.AddLineItem(lneAssetRegister)
                    ' The improvements are sold with the asset, so their costs leave their accounts.
                    For Each objImprovement As PhysicalAsset In Asset.AllImprovements
                        ' Each improvement's own CostBase is credited to its own account, on top
                        ' of the master asset's credit above.
                        objProceedsTransaction.AddLineItem(New LineItem(objImprovement.AccountNumber, objImprovement.CostBase, LineItemType.Credit, AssetAncestors, "", "", False, False))
                    Next
                    objProceedsTransaction.AddLineItem(lneAssetTaxable)
                    objProceedsTransaction.AddLineItem(lneAssetNonTaxable)

                    'Add entry to register and the accounts
                    objProceedsTransaction.Process()
                    ' The ID is read after Process, so the record points at the processed
                    ' transaction. btnReverse and the loop below find it by this ID.
                    ObjSaleRecord.TransactionID = objProceedsTransaction.ID

                    ' The record must be in the collection before the loop below, which looks it
                    ' up there by TransactionID.
                    GlobalValues.CurrentEntity.SaleRecordCollection.Add(ObjSaleRecord)

                    'Update the value of the sold item.
                    For Each item As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                        If TypeOf item Is PhysicalAsset Then
                            Dim ObjPhysAsset As PhysicalAsset = DirectCast(item, PhysicalAsset)
                            ' Equals picks out the form's asset among all the assets. Its
                            ' improvements get the same sale date.
                            If ObjPhysAsset.Equals(Me.Asset) Then
                                'Set the date sold of the physical asset that is being sold 
                                'to recal all calculated fields and remove it from any reports 
                                'that may include it
                                ObjPhysAsset.SaleDate = ObjSaleRecord.SaleDate
                                'Set the sale date of improvements to this asset
                                'that have not yet been sold 
                                For Each ImpAsset As PhysicalAsset In ObjPhysAsset.AllImprovements
                                    ImpAsset.SaleDate = ObjSaleRecord.SaleDate
                                Next
                                ' The record is attached by looking it up through the transaction
                                ' ID. If several match, the last one wins.
                                For Each saleRec As SaleRecord In GlobalValues.CurrentEntity.SaleRecordCollection.Items
                                    If saleRec.TransactionID = objProceedsTransaction.ID Then
                                        ObjPhysAsset.SaleRecord = saleRec
                                    End If
                                Next
                            End If
                        End If
                    Next

                    'attach the entity to the asset
                    ctrAttachments.AttachItems(Asset)

                    're-initialise the form 
                    MessageBox.Show("The following sale transaction has been processed succesfully: " + vbNewLine + vbNewLine + objProceedsTransaction.FullDisplayString, "Sale Processed Successfully", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Returns to View mode so the navigation buttons and the tree are usable
                    ' again.
                    Mode = FormMode.View

                End If

                'Draw the tree again
                DrawTree()

                'Update the items in the selling selection list
                FillSellAssetList()
            Else
                ' Runs when curDifference is not zero, for example 120,000 to allocate with only
                ' 100,000 allocated. Nothing is saved.
                MessageBox.Show("The total amount to allocate to this sale does not match the actual amount allocated. Please re-allocate and try again.", "Allocation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else
            'display an error which specifies which fields need to be filled out
            MessageBox.Show(strError, "Input Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Fills in the allocations automatically. Each asset row gets a share of the amount to
    ''' allocate in proportion to its cost. Each depreciation row whose name matches an item in the
    ''' master asset's schedule gets that item's WDV percentage times the same amount. Depreciation
    ''' rows with no matching name keep their current value.
    ''' </summary>
    Private Sub lnkWDVAllocation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWDVAllocation.LinkClicked
        ' Copies the amount to allocate once, so every depreciation row uses the same figure.
        Dim decTotalAllocation As Decimal = curTotalToAllocate.DecimalValue

        'Allocate Disposal Proceeds by Cost first
        For Each Ctrl As System.Windows.Forms.Control In pnlAssetDetails.Controls
            If TypeOf Ctrl Is SellPhysicalLine Then
                Dim wCtrl As SellPhysicalLine = CType(Ctrl, SellPhysicalLine)
                ' For example, a row costing 80,000 out of a total cost of 100,000, with 120,000
                ' to allocate, gets 96,000. A zero total cost makes this Decimal division throw.
                wCtrl.curSaleAllocation.DecimalValue = (wCtrl.curCost.DecimalValue / curTotalCost.DecimalValue) * curTotalToAllocate.DecimalValue
            End If
        Next

        'Then allocate the disposal proceeds by depreciation items as per the asset class
        For Each Ctrl As System.Windows.Forms.Control In pnlAssetDetails.Controls
            ' The depreciation pass runs once for each asset row, and each run writes the same
            ' values.
            If TypeOf Ctrl Is SellPhysicalLine Then
                Dim wCtrl As SellPhysicalLine = CType(Ctrl, SellPhysicalLine)

                'now tackle the depreciation item lines
                For Each Ctrl2 As System.Windows.Forms.Control In pnlAssetDetails.Controls
                    If TypeOf Ctrl2 Is DepreciationItemLine Then
                        Dim wCtrl2 As DepreciationItemLine = CType(Ctrl2, DepreciationItemLine)

                        For Each objDepItem As DepreciationItem In Me.Asset.DepreciationSchedule.Items
                            If objDepItem.Name.Equals(wCtrl2.lblDepreciationName.Text) Then
                                ' The percentage is multiplied directly without dividing by 100.
                                ' For example, a value of 0.25 with 120,000 to allocate gives
                                ' 30,000.
                                Dim decPercentageWDV As Decimal = objDepItem.PercentageOfTotalAssetsWrittenDownValue
                                wCtrl2.curSaleAllocation.DecimalValue = decPercentageWDV * decTotalAllocation
                            End If
                        Next
                    End If
                Next

            End If
        Next

        ' Refreshes the allocated total and the difference after the new allocations.
        UpdateTotals()
    End Sub

    ''' <summary>
    ''' Runs when the user leaves the sale date. It warns when any of the master asset's
    ''' depreciation items is not depreciated exactly to the sale date, unless the item has reached
    ''' the end of its life, and offers to open the depreciation form.
    ''' </summary>
    Private Sub dteSaleDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteSaleDate.Leave
        'Check to make sure that the asset in question is not sold. 
        'Check the depreciation schedule of the asset in question. If all depreciations are not yet performed for the dates involved then
        'ask the user if they wish to process depreciations

        Dim dteSaleDateEdit As Date = dteSaleDate.DateValue
        ' Collects one line of text for each item that is off date.
        Dim arrErrors As New ArrayList

        'Exit if the asset is not loaded
        If Me.Asset Is Nothing Then
            ' Skip this code.
        Else
            'Exit if the date is nothing. We can't perform depreciations if we don't know when to do them
            If dteSaleDateEdit = Date.MinValue Then
                ' An empty date gives nothing to compare against, so no check is made.
                Exit Sub
            End If

            ' Assets already sold are not checked.
            If Me.Asset.Status = AssetStatus.Sold Then
                'Exit the sub
                Exit Sub
            Else
                'check depreciation schedule and make sure all items depreciated to date
                If objAsset.DepreciationSchedule.Items.Count > 0 Then
                    For Each Item As DepreciationItem In Me.Asset.DepreciationSchedule.Items
                        ' The dates must be exactly equal. An item depreciated to a date before or
                        ' after the sale date is listed either way, which matches the wording of
                        ' the warning.
                        If Item.DepreciatedThroughToDate.Equals(dteSaleDateEdit) OrElse Item.ReachedEndOfLife Then
                            'good its depreciated to date
                        Else
                            'not its depreciated
                            If Item.Name.Length <= 30 Then
                                arrErrors.Add("- " & Item.Name & " listed under " & objAsset.ShortName)
                            Else
                                ' Long names are cut to their first 30 characters and followed by
                                ' "...", so the message stays readable.
                                arrErrors.Add("- " & Item.Name.Substring(0, 30) & "... listed under " & objAsset.ShortName)
                            End If
                        End If
                    Next
                End If

                'report all the errors on the screen (if any), and offer to let the user process depreciations
                If arrErrors.Count <> 0 Then
                    Dim strError As String
                    Dim strErrors As New System.Text.StringBuilder
                    For Each strError In arrErrors
                        strErrors.Append(strError & vbNewLine)
                    Next

                    'offer to let user perform depreciations
                    If MessageBox.Show("The following Depreciation Items have not been depreciated to the Sale Date, or have been depreciated too far:" + vbNewLine + vbNewLine + strErrors.ToString + vbNewLine + vbNewLine + " Would you like to Perform Depreciation for these Items now? Clicking [Yes] will reset this sale.", "Depreciation Not To Correct Date", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        ' The depreciation form is shown modally, so this handler waits until the
                        ' user closes it.
                        Dim PerformDepreciation As New FrmProcessDepreciation
                        PerformDepreciation.ShowDialog()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works out the tax inside the cost of sale, treating the entered cost as including tax. Index
    ''' 0 sets the tax to zero. A zero cost of sale leaves the tax amount as it was.
    ''' </summary>
    Private Sub cmbCostTaxType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCostTaxType.SelectedIndexChanged
        If cmbCostTaxType.SelectedIndex = 0 Then
            curCostTaxAmount.DecimalValue = 0
        Else
            If Convert.ToDouble(curCostSale.DecimalValue) <> 0 Then
                Dim strTaxGroup As String
                Dim decCostExTax As Decimal

                Dim objTax As ConsumptionTax
                If TypeOf cmbCostTaxType.SelectedItem Is ConsumptionTax Then
                    objTax = DirectCast(cmbCostTaxType.SelectedItem, ConsumptionTax)
                End If
                strTaxGroup = ""

                decCostExTax = curCostSale.DecimalValue
                If Not objTax Is Nothing Then
                    Dim decTaxCalc As Decimal
                    ' The cost is divided back to its tax-exclusive amount. For example, 1,100 at
                    ' 10 percent gives 1,000, so the tax is 100.00 after rounding to cents.
                    decTaxCalc = (decCostExTax / (1 + (objTax.Percentage / 100)))
                    curCostTaxAmount.DecimalValue = Decimal.Round(decCostExTax - decTaxCalc, 2)
                    decCostExTax = decCostExTax - curCostTaxAmount.DecimalValue
                    ' Remembers which tax was applied, for btnAddSale to record.
                    Me.strTaxID = objTax.ID
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes the sale of the selected tree asset after the user confirms. It reverses the sale
    ''' transaction if it can be found, clears the sale from the asset and its improvements, removes
    ''' the SaleRecord, and then rebuilds the tree and the sale list.
    ''' </summary>
    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click

        'Check that the current selection is a physical asset, and if so reverse the sale. 
        'If it isnt then raise an error.

        'Check if an item is selected
        If trvItems.SelectedNode IsNot Nothing Then

            'If the item is selected, check to see if its a Physical Asset
            If TypeOf trvItems.SelectedNode.Tag Is PhysicalAsset Then

                'Confirm that the user wants to reverse the previous sale
                If MessageBox.Show("Are you sure you wish to reverse this sale?", "Reverse Sale Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    'Set the Asset object
                    Me.Asset = CType(trvItems.SelectedNode.Tag, PhysicalAsset)

                    'Reverse the transaction that was created
                    Dim ObjTrans As Transaction
                    ' The transaction is found through the ID stored on the sale record when the
                    ' sale was processed.
                    ObjTrans = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(Me.Asset.SaleRecord.TransactionID), Transaction)
                    If Not ObjTrans Is Nothing Then
                        ' Whether the reversal works or not, the steps after this still take the
                        ' sale off the asset. A failure only tells the user to reverse the
                        ' transaction by hand.
                        If ObjTrans.Reverse(True) Then
                            MessageBox.Show("The transaction created to record this sale has been reversed.", "Reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("The transaction created at the time of this sale could not be reversed automatically." + vbNewLine + vbNewLine + "Please reverse the transaction manually.", "Transaction reversal could not be processed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    Else
                        MessageBox.Show("The transaction created at the time of this sale could not be reversed automatically." + vbNewLine + vbNewLine + "Please reverse the transaction manually.", "Transaction reversal could not be processed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                    ' The record is kept before the asset's SaleRecord is cleared, so it can still
                    ' be found and removed from the collection.
                    Dim objSoldRecord As SaleRecord = Me.Asset.SaleRecord

                    'Reverse the sale by setting the Saleinfo object to nothing
                    'and setting the sale date to nothing
                    For Each objasset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                        If TypeOf objasset Is PhysicalAsset Then
                            Dim Passet As PhysicalAsset = DirectCast(objasset, PhysicalAsset)
                            ' The master asset matching by ID and its improvements are reset here.
                            If Passet.ID = Me.Asset.ID Then
                                Passet.SaleRecord = Nothing
                                ' Date.MinValue is this form's empty date. It is what the date
                                ' checks elsewhere treat as "not set".
                                Passet.SaleDate = Date.MinValue
                                For Each ImpAsset As PhysicalAsset In Passet.AllImprovements
                                    ImpAsset.SaleDate = Date.MinValue
                                Next
                            End If
                        End If
                    Next

                    'remove the item from the sale collection list 
                    For Each objSale As SaleRecord In GlobalValues.CurrentEntity.SaleRecordCollection.Items
                        ' Only the first equal record is removed. Exit For stops the loop right
                        ' after the removal, so enumeration does not continue over the changed
                        ' collection.
                        If objSale.Equals(objSoldRecord) Then
                            GlobalValues.CurrentEntity.SaleRecordCollection.Remove(objSale)
                            Exit For
                        End If
                    Next

                    'detach the sale object from the asset
                    Me.objAsset = Nothing

                    'Reinitialise the form
                    Utilities.ClearControls(grpMain)

                    'redraw the tree
                    DrawTree()

                    'Update the items in the selling selection list
                    FillSellAssetList()

                    'confirmation of operation
                    MessageBox.Show("Sale successfully reversed.", "Reverse Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Else
                'if not then give a warning
                MessageBox.Show("Please select an asset to reverse and try again.", "Select Asset", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else
            'if not then give a warning
            MessageBox.Show("Please select an asset to reverse and try again.", "Select Asset", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Returns an empty string when the input is complete. Otherwise it returns a heading followed
    ''' by one " - field" line per missing item. For example, a zero price and no bank give the
    ''' heading plus " - Sale Price" and " - Bank Account".
    ''' </summary>
    Private Function ValidateInput() As String
        'Check that al the input required in the main form is filled in correctly.
        'Once thats done, Loop through the asset details list and check that the input is all valid.
        'Make sure the bank balance and WDvs are within the range allowed. 

        Dim strReturn As String = "Please enter the following fields and try again: " & vbNewLine
        ' Records whether any check failed, so the heading can be dropped when none did.
        Dim blnError As Boolean = False

        'First check that all the asset items specific info has been filled in.
        If cmbSaleAsset.SelectedIndex = 0 AndAlso enuMode = FormMode.Add Then
            ' The asset has to be picked from the combo only in Add mode. In View mode it comes
            ' from the tree.
            strReturn &= " - Asset Selling" & vbNewLine
            blnError = True
        End If

        ' A zero sale price counts as missing.
        If Convert.ToDouble(curSalePrice.DecimalValue) = 0 Then
            strReturn &= " - Sale Price" & vbNewLine
            blnError = True
        End If

        If dteSaleDate.DateValue = Date.MinValue Then
            strReturn &= " - Sale Date" & vbNewLine
            blnError = True
        End If

        If cmbBankAccount.SelectedIndex = 0 Then
            strReturn &= " - Bank Account" & vbNewLine
            blnError = True
        End If

        ' Requires that something has been allocated. The exact match with the amount to allocate
        ' is checked separately in btnAddSale.
        If Convert.ToDouble(curTotalAllocated.DecimalValue) = 0 Then
            strReturn &= " - Allocation of funds to each asset" & vbNewLine
            blnError = True
        End If

        'if no error, return no error
        If Not blnError Then
            ' Dropping the heading when there are no errors lets callers test for String.Empty.
            strReturn = String.Empty
        End If

        'Return the errors (if any) to the calling procedure
        Return strReturn
    End Function

    Private Sub curCostTaxAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curCostTaxAmount.TextChanged
        ' The amount to allocate is the price minus the cost of sale minus its tax. For example,
        ' 200,000 less 5,000 less 500 gives 194,500.
        curTotalToAllocate.DecimalValue = (Me.curSalePrice.DecimalValue - Me.curCostSale.DecimalValue) - Me.curCostTaxAmount.DecimalValue
        ' Recomputes the difference and the gain against the new amount to allocate.
        UpdateTotals()
    End Sub

    ''' <summary>
    ''' Builds the detail panel for the chosen asset. It adds an asset row for the master, a row for
    ''' each of its depreciation items, and the same for each improvement. It then totals the cost,
    ''' accumulated depreciation and WDV across them and recomputes the totals.
    ''' </summary>
    Private Sub cmbSaleAsset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSaleAsset.SelectedIndexChanged

        If cmbSaleAsset.SelectedIndex <> 0 Then
            ' The total cost is rebuilt from scratch for each chosen asset.
            curTotalCost.DecimalValue = 0

            'Add the main parent asset to the panel
            Dim YPos As Integer = 0
            Dim XPos As Integer = 0
            Dim objPhysAsset As PhysicalAsset = CType(cmbSaleAsset.SelectedItem, PhysicalAsset)

            'Set the global asset object
            Me.Asset = CType(cmbSaleAsset.SelectedItem, PhysicalAsset)

            'clear the controls of the panel
            pnlAssetDetails.Controls.Clear()

            'first add the original asset
            Dim objLine As New SellPhysicalLine
            ' Each row's rule combo gets "-- Select --" plus every rule, so index 0 and
            ' SelectedItem mean the same as in the form's own rule combo.
            objLine.OwnerForm = Me
            objLine.lblAssetName.Text = objPhysAsset.ShortName
            objLine.dteAcquisition.DateValue = objPhysAsset.AcquisitionDate
            objLine.curCost.DecimalValue = objPhysAsset.CostBase
            objLine.curAccumulatedDepreciation.DecimalValue = objPhysAsset.AccumulatedDepreciation
            objLine.curWDV.DecimalValue = objPhysAsset.WrittenDownValue
            objLine.cmbDiscountMethod.Items.Add("-- Select --")
            For Each item As CapitalGainRule In GlobalValues.CurrentEntity.CapitalGainRuleCollection.Items
                objLine.cmbDiscountMethod.Items.Add(item)
            Next
            objLine.cmbDiscountMethod.SelectedIndex = 0
            ' The "depreciated through to" label is shown only when there is a schedule to refer
            ' to.
            If objPhysAsset.DepreciationSchedule.Items.Count <= 0 Then
                objLine.lblDepreciatedThroughTo.Visible = False
            Else
                objLine.lblDepreciatedThroughTo.Visible = True
            End If
            objLine.Location = New System.Drawing.Point(XPos, YPos)
            'Add a depreciation label for the asset, and its depreciation items

            ' Asset do not still have depreciation Items posted in them
            pnlAssetDetails.Controls.Add(objLine)
            If objPhysAsset.DepreciationSchedule.Items.Count > 0 Then
                ' Depreciation rows start directly below the asset row and stack by their own
                ' height.
                YPos += (objLine.Height)
                '' Add the depreciation item Linked to an asset
                Dim objItemnLine As DepreciationItemLine
                ' objAsset is the same object as objPhysAsset here, because it was set from the
                ' same combo item just above.
                For Each objDepItem As DepreciationItem In objAsset.DepreciationSchedule.Items
                    objItemnLine = New DepreciationItemLine
                    objItemnLine.OwnerForm = Me
                    ' Each depreciation row is linked to the asset row it belongs to.
                    objItemnLine.OwnerControl = objLine
                    objItemnLine.lblDepreciationName.Text = objDepItem.Name
                    objItemnLine.curCost.DecimalValue = objDepItem.Cost
                    ' Accumulated depreciation is all that was claimed on the item, as for the asset:
                    ' cost 10,000 with an adjustable value of 8,500 shows 1,500 and a WDV of 8,500.
                    objItemnLine.curAccumulatedDepreciation.DecimalValue = objDepItem.Cost - objDepItem.OpeningAdjustableValue
                    ' The written-down value shown is the item's OpeningAdjustableValue.
                    objItemnLine.curWDV.DecimalValue = objDepItem.OpeningAdjustableValue
                    objItemnLine.dteDepreciatedTo.DateValue = objDepItem.DepreciatedThroughToDate
                    objItemnLine.Location = New System.Drawing.Point(XPos, YPos)
                    pnlAssetDetails.Controls.Add(objItemnLine)
                    YPos += objItemnLine.Height
                Next
            Else
                YPos += objLine.Height
                ' The label is neither an asset row nor a depreciation row, so the totals loops
                ' and btnAddSale skip it.
                Dim ObjLbl As New Label
                ObjLbl.AutoSize = True
                ObjLbl.Text = "This asset has no depreciation items."
                ObjLbl.Location = New System.Drawing.Point(XPos + 100, YPos)
                pnlAssetDetails.Controls.Add(ObjLbl)
            End If
            ' Leaves a 27-pixel gap between the master's block and the first improvement.
            YPos += 27


            ' Improvements use the same layout. The extra 27-pixel gap follows only an improvement
            ' that has no depreciation items.
            If objPhysAsset.AllImprovements.Count > 0 Then

                'Then add the imrovements to the asset as lines within the panel 
                For Each Asst As PhysicalAsset In objPhysAsset.AllImprovements
                    objLine = New SellPhysicalLine
                    objLine.OwnerForm = Me
                    objLine.lblAssetName.Text = Asst.ShortName
                    objLine.dteAcquisition.DateValue = Asst.AcquisitionDate
                    objLine.curCost.DecimalValue = Asst.CostBase
                    objLine.curAccumulatedDepreciation.DecimalValue = Asst.AccumulatedDepreciation
                    objLine.curWDV.DecimalValue = Asst.WrittenDownValue
                    objLine.cmbDiscountMethod.Items.Add("-- Select --")
                    For Each item As CapitalGainRule In GlobalValues.CurrentEntity.CapitalGainRuleCollection.Items
                        objLine.cmbDiscountMethod.Items.Add(item)
                    Next
                    objLine.cmbDiscountMethod.SelectedIndex = 0
                    If Asst.DepreciationSchedule.Items.Count <= 0 Then
                        objLine.lblDepreciatedThroughTo.Visible = False
                    Else
                        objLine.lblDepreciatedThroughTo.Visible = True
                    End If

                    objLine.Location = New System.Drawing.Point(XPos, YPos)
                    pnlAssetDetails.Controls.Add(objLine)

                    If Asst.DepreciationSchedule.Items.Count > 0 Then
                        'Add a depreciation label for the asset, and its depreciation items
                        YPos += objLine.Height
                        '' Add the depreciation item Linked to an asset
                        Dim objItemnLine As DepreciationItemLine
                        For Each objDepItem As DepreciationItem In Asst.DepreciationSchedule.Items
                            objItemnLine = New DepreciationItemLine
                            objItemnLine.OwnerForm = Me
                            objItemnLine.OwnerControl = objLine
                            objItemnLine.lblDepreciationName.Text = objDepItem.Name
                            objItemnLine.curCost.DecimalValue = objDepItem.Cost
                            objItemnLine.curAccumulatedDepreciation.DecimalValue = objDepItem.Cost - objDepItem.OpeningAdjustableValue
                            objItemnLine.curWDV.DecimalValue = objDepItem.OpeningAdjustableValue
                            objItemnLine.dteDepreciatedTo.DateValue = objDepItem.DepreciatedThroughToDate
                            objItemnLine.Location = New System.Drawing.Point(XPos, YPos)
                            pnlAssetDetails.Controls.Add(objItemnLine)
                            YPos += objItemnLine.Height
                        Next
                    Else
                        YPos += objLine.Height
                        Dim ObjLbl As New Label
                        ObjLbl.AutoSize = True
                        ObjLbl.Text = "This asset has no depreciation items."
                        ObjLbl.Location = New System.Drawing.Point(XPos + 100, YPos)
                        pnlAssetDetails.Controls.Add(ObjLbl)
                        YPos += 27
                    End If
                Next

            End If

            'Get the current cost of the total asset and its improvements
            For Each ctrlObj As Control In pnlAssetDetails.Controls
                If TypeOf ctrlObj Is SellPhysicalLine Then
                    Dim objSellLine As SellPhysicalLine = CType(ctrlObj, SellPhysicalLine)
                    curTotalCost.DecimalValue += objSellLine.curCost.DecimalValue
                End If
            Next

            '''Finally display the Accumulated depreciation and WDV of all the items
            curAccumulatedDepreciation.DecimalValue = Asset.AccumulatedDepreciation
            curWDV.DecimalValue = Asset.WrittenDownValue
            For Each improvement As PhysicalAsset In Asset.AllImprovements
                curAccumulatedDepreciation.DecimalValue += improvement.AccumulatedDepreciation
                curWDV.DecimalValue += improvement.WrittenDownValue
            Next

            ' Recomputes the allocated total, the difference and the gain split for the newly
            ' built rows.
            UpdateTotals()

        End If

    End Sub

    ''' <summary>
    ''' Returns to View mode. View does not clear anything, so the entered fields and rows stay on
    ''' screen.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        'Go back to view mode on this form
        Mode = FormMode.View

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new sale. Add mode clears the inputs, and then the primary bank account is
    ''' preselected. If several accounts are primary, the last one wins.
    ''' </summary>
    Private Sub btnSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSell.Click
        'Add a new Asset Capital Gain / Loss item. automatically show the appropriate resources

        'Set the mode to add 
        Mode = FormMode.Add
        For Each objBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If objBank.IsPrimary Then
                cmbBankAccount.SelectedItem = objBank
            End If
        Next

    End Sub

    ''' <summary>
    ''' Typing in the price only updates the amount to allocate. The full recalculation waits until
    ''' the field loses focus.
    ''' </summary>
    Private Sub curSalePrice_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curSalePrice.Leave
        UpdateTotals()
    End Sub

    Private Sub curSalePrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curSalePrice.TextChanged
        curTotalToAllocate.DecimalValue = (Me.curSalePrice.DecimalValue - Me.curCostSale.DecimalValue) - Me.curCostTaxAmount.DecimalValue
    End Sub

    Private Sub curCostSale_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curCostSale.Leave
        UpdateTotals()
    End Sub

    ''' <summary>
    ''' Updates the amount to allocate using the tax amount as it stands before the recalculation
    ''' below. The tax on the cost is then recomputed the same way as in
    ''' cmbCostTaxType_SelectedIndexChanged. curCostTaxAmount_TextChanged recalculates the amount to
    ''' allocate whenever that field's text changes.
    ''' </summary>
    Private Sub curCostSale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curCostSale.TextChanged
        curTotalToAllocate.DecimalValue = (Me.curSalePrice.DecimalValue - Me.curCostSale.DecimalValue) - Me.curCostTaxAmount.DecimalValue
        If cmbCostTaxType.SelectedIndex = 0 Then
        Else
            If Convert.ToDouble(curCostSale.DecimalValue) <> 0 Then
                Dim strTaxGroup As String
                Dim decCostExTax As Decimal

                Dim objTax As ConsumptionTax
                If TypeOf cmbCostTaxType.SelectedItem Is ConsumptionTax Then
                    objTax = DirectCast(cmbCostTaxType.SelectedItem, ConsumptionTax)
                End If
                strTaxGroup = ""

                decCostExTax = curCostSale.DecimalValue
                If Not objTax Is Nothing Then
                    Dim decTaxCalc As Decimal
                    ' The cost is treated as tax-inclusive. For example, 1,100 at 10 percent gives
                    ' 100.00 tax.
                    decTaxCalc = (decCostExTax / (1 + (objTax.Percentage / 100)))
                    curCostTaxAmount.DecimalValue = Decimal.Round(decCostExTax - decTaxCalc, 2)
                    decCostExTax = decCostExTax - curCostTaxAmount.DecimalValue
                    Me.strTaxID = objTax.ID
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the total equal to the taxable plus the non-taxable part whenever either one is edited
    ''' or set.
    ''' </summary>
    Private Sub curLossTaxable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curLossTaxable.TextChanged
        curTotal.DecimalValue = curLossTaxable.DecimalValue + curLossNonTaxable.DecimalValue
    End Sub

    Private Sub curLossNonTaxable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curLossNonTaxable.TextChanged
        curTotal.DecimalValue = curLossTaxable.DecimalValue + curLossNonTaxable.DecimalValue
    End Sub

#End Region

#Region " Menubar Functions "

    ''' <summary>
    ''' Saves the selected sold asset. When the input is valid and the tree selection is an asset,
    ''' it stores the attachments, updates the asset's sale record, and redraws the tree in View
    ''' mode. The entity file is saved whenever the input is valid, and invalid input saves nothing.
    ''' </summary>
    Private Sub SaveChanges()
        'Save the Details of the sold Asset and disable the form for updating etcec. only global information can bve changed from now on.

        'Validate the input for the main form and ensure that all the fields required have been filled out
        Dim strError As String = ValidateInput()

        If strError = String.Empty Then
            ' Only an asset node has a sale to update. Other nodes go straight to saving the file.
            If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is PhysicalAsset Then

                'attach the entity to the asset
                ctrAttachments.AttachItems(Asset)

                'Update the record
                GlobalValues.CurrentEntity.SaleRecordCollection.Update(Asset)

                'Draw the treeview and initialise the form
                Utilities.ClearControls(grpMain)
                ' Rebuilds the tree after the form has been cleared.
                DrawTree()
                Mode = FormMode.View

            End If

            'Save the file
            Controller.SaveCurrentEntity(False)
        Else
            MessageBox.Show(strError, "Input Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' A node with a Tag goes through SaveChanges, which validates first. The class root and an
    ''' empty tree save the file directly and confirm to the user.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Save the currently selected changes.

        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing Then
            SaveChanges()
        Else
            'Save the file
            Controller.SaveCurrentEntity(False)

            'Confirm the changes
            MessageBox.Show("Entity file has been updated and saved.", "File Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'Show the foreign exchnage form
        Dim ObjForm As New FrmForeignExchange
        ' The foreign exchange form opens without blocking this one.
        ObjForm.Show()

    End Sub

#End Region

End Class
