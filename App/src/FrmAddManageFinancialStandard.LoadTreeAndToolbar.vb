Option Explicit On 

Imports System.Math
Imports DravoTec.WinForms.Adornments
Imports DravoTec.WinForms

Partial Public Class FrmAddManageFinancialStandard

    Inherits System.Windows.Forms.Form


#Region "Form Constructs/Destructors"

#End Region

#Region "Local Form Variables"

    ' the selected node of currently being edited asset in treeview

#End Region 'Form Variables

#Region "Form Controls"

#End Region 'Form Controls

#Region "Form Interface"
    ''' <summary>
    ''' Selected Node property allows the mother form to pass the selected treenode of asset to be edited 
    ''' </summary>
    ''' <remarks>
    ''' The treenode is passed by reference, when setting the node, a check is made on the TAG.  
    ''' If the tag contains a valid asset object then the mode is automatically set to Edit.
    ''' </remarks>
    Public Property SelectedNode() As TreeNode
        Get
            ' The property only stores and returns the node. No Tag check or mode change happens
            ' in it.
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Form State Property will contain a concatenated string of al values displayed on the screen
    ''' Allowing a check to be made whether the form has undergone a change before an exit. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FormState() As String

        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    ''' <summary>
    ''' AssetClassNumber property allows the asset class type to be set.  
    ''' Currently this property is only set once in the initialisation of the form class.
    ''' </summary>
    ''' <remarks>
    ''' The primary use of this is to set and obtain the asset class name and the class defined fields.
    ''' </remarks>
    Public Property AssetClassNumber() As String

        Get
            Return strAssetClassNumber
        End Get

        Set(ByVal Value As String)

            ' Frm_Load closes the form when this is Nothing or empty, so it must be set before the
            ' form is shown.
            strAssetClassNumber = Value
        End Set
    End Property

#End Region 'Form Interface

#Region "Form Events"

    ''' <summary>
    ''' Initialises the screen and ensures that the asset class number has been set before continuing.
    ''' </summary>
    ''' <remarks>
    ''' Initialisation of tooltips displayed on screen.
    ''' Call Draw Tree, in order to display the current assets
    ''' Call LoadAssetAllocationsTable, LoadUserDefinedValues and LoadOwnershipTable based on the class type number
    ''' </remarks>
    Private Sub Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initialise all of the tooltips that show when a mouse hovers over a particular control.
        CascadeHelp(Me, "AddManageFinancialAssets.htm")
        CascadeHelp(tbpMain, "FinancialAssetMainDetails.htm")
        CascadeHelp(tbpAdditional, "AdditionalInformation.htm")

        'Check to ensure that the asset class number is set, if not quit.
        If strAssetClassNumber Is Nothing OrElse strAssetClassNumber.Length = 0 Then
            MessageBox.Show("No Asset Class Number has been assigned.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        Else
            'Set the label header for the form.
            lblHeader.Text = "Add / Manage " + GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber).Name.Replace("&", "&&")
        End If

        'Set the current display to nothing first
        DrawTree()

        'Set the mode of the screen to view as we are yet to add or edit
        Mode = FormMode.View

        'Reset the exchanges combo box
        cmbExchanges.Items.Clear()
        'Ensure that there is a null exchange always in the combobox
        cmbExchanges.Items.Add("-- None --")
        'Load all of the exchanges from the entity collection and sort them alphabetically before assigning them to the combo box
        Dim arrValues As New ArrayList(GlobalValues.CurrentEntity.ExchangeCollection.Items)
        ' ArrayList.Sort uses the default comparer, so every Exchange must implement IComparable
        ' or the sort throws InvalidOperationException.
        arrValues.Sort()
        For Each objExchange As Exchange In arrValues
            cmbExchanges.Items.Add(objExchange)
        Next
        ' Index 0 is the "-- None --" string, so SelectedItem can be a String rather than an
        ' Exchange. Readers must check the type, as the default-exchange loop below does.
        cmbExchanges.SelectedIndex = 0

        'Load all of the different purchase types from the Entity "FinancialStandardPurchaseType Enumeration"
        cmbPurchaseType.Items.Clear()
        ' Items are the enum member names as strings, so the selection reads back as a String, not
        ' as a FinancialStandardPurchaseType value.
        cmbPurchaseType.Items.AddRange([Enum].GetNames(GetType(FinancialStandardPurchaseType)))
        cmbPurchaseType.SelectedItem = 0

        'Load all the tax agencies into the tax on brokerage drop down list.
        cmbTaxOnBrokerage.Items.Clear()
        'Ensure that there is always a null tax object to reference
        cmbTaxOnBrokerage.Items.Add("-- None --")
        For Each objConsumptionTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbTaxOnBrokerage.Items.Add(objConsumptionTax)
        Next
        cmbTaxOnBrokerage.SelectedIndex = 0

        ' Load all the tax agencies into the specific combobox cmbtaxonpurchaseprice.
        cmbTaxOnPurchasePrice.Items.Clear()
        'Ensure that there is always a null tax object to reference
        cmbTaxOnPurchasePrice.Items.Add("-- None --")
        For Each objConsumptionTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbTaxOnPurchasePrice.Items.Add(objConsumptionTax)
        Next
        cmbTaxOnPurchasePrice.SelectedIndex = 0

        ' Then only two types are necessary: General journal and cash payment.
        cmbTransactionToGenerate.Items.Clear()
        ' Items are TransactionType values, so SelectedItem comes back as a boxed TransactionType.
        cmbTransactionToGenerate.Items.Add(TransactionType.GeneralJournal)
        cmbTransactionToGenerate.Items.Add(TransactionType.CashPayment)
        cmbTransactionToGenerate.SelectedIndex = 0

        ' add the existing bank accounts
        Dim objDefaultBankAccount As BankAccount
        cmbBankAccount.Items.Clear()
        For Each bnkThisBankAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            ' If more than one account is flagged primary, the last one in the collection wins.
            If bnkThisBankAccount.IsPrimary Then
                objDefaultBankAccount = bnkThisBankAccount
            End If
            cmbBankAccount.Items.Add(bnkThisBankAccount)
        Next
        ' If there is a primary bank account assigned then ensure that it is selected as the first choice
        If Not objDefaultBankAccount Is Nothing Then
            cmbBankAccount.SelectedItem = objDefaultBankAccount
        ElseIf cmbBankAccount.Items.Count > 0 Then
            cmbBankAccount.SelectedIndex = 0
        End If

        'Load the actual data from the form controls for the three tabs
        LoadAssetAllocationsTable()
        LoadUserDefinedValues()
        LoadOwnershipTable()

        'The default asset lots will have no investment records.
        ' By default when an asset is added, a new event handler will be added for each control 
        ' in the capitalised cost 
        AddHandler cbxCostPerUnit.TextChanged, AddressOf CapitalisedCostUpdater
        ' Attached once here because Load runs once per form instance. Attaching again elsewhere
        ' would make CapitalisedCostUpdater run twice per change.
        AddHandler dtxNumberOfUnits.TextChanged, AddressOf CapitalisedCostUpdater
        AddHandler cbxBrokerage.TextChanged, AddressOf CapitalisedCostUpdater
        AddHandler cbxTaxPaid.TextChanged, AddressOf CapitalisedCostUpdater
        AddHandler cmbTaxOnBrokerage.SelectedIndexChanged, AddressOf CapitalisedCostUpdater

        ' Everytime the form is loaded, the chart shall not be desplayed 
        ' as the combobox asset dispositionvlist by default displays a null string.
        chtStockPriceAndHolding.Data.Clear()
        chtStockPriceAndHolding.Visible = False

    End Sub

#End Region 'Form Events

#Region "Form Functions"

    ''' <summary>
    ''' Property used to switch between displaying and enabling certain functionality of the form. 
    ''' </summary>
    ''' <remarks>
    ''' In View mode certain elements are not selectable. In Add, they become selectable and their error checks enabled.  
    ''' Also certain buttons are hidden and displayed based on mode.  For example, in Add, only the Add and Cancel buttons are shown.
    ''' </remarks>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            ' Only Add and View change controls. Any other value leaves the screen as it is but is
            ' still stored in enuMode.
            Select Case Value

                Case FormMode.Add
                    'Remove unnecessary buttons for an add and add a cancel button back here so an action can be done by accident
                    btnAdd.Visible = True
                    btnCancel.Visible = True

                    ' hide the other button when adding or editing a financial asset
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False

                    'Disable the ability to browse the tree
                    trvItems.Enabled = False

                    'Clear down all of the common controls that are used for both adding and editing
                    ClearControls(tbcMain)

                    'Enable the tab control for entry of the new asset
                    tbcMain.Enabled = True
                    txtID.Visible = False
                    lblID.Visible = False

                    ' The chosen classification lives in Tag. Nothing in Tag together with the
                    ' placeholder text means none has been chosen.
                    txtGICS.Text = "-- None --"
                    txtGICS.Tag = Nothing

                    LnkAddMore.Visible = False

                    'Add routine to obtain primary bank account on add
                    Dim bnkPrimary As BankAccount
                    ' The primary account is looked up again on every add, so a new asset never
                    ' inherits the account shown for the previously viewed one.
                    For Each bnkBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                        If bnkBank.IsPrimary Then
                            bnkPrimary = bnkBank
                        End If
                    Next
                    If Not bnkPrimary Is Nothing Then
                        cmbBankAccount.SelectedItem = bnkPrimary
                    ElseIf cmbBankAccount.Items.Count > 0 Then
                        cmbBankAccount.SelectedIndex = 0
                    End If

                    'set default for the combo boxes upon adding a new asset
                    cmbExchanges.SelectedIndex = 0
                    cmbPurchaseType.SelectedIndex = 0
                    cmbTaxOnBrokerage.SelectedIndex = 0
                    cmbTransactionToGenerate.SelectedIndex = 0

                    'In add mode set this field to a null string
                    lblAssetDisplay.Text = ""

                    'Set the visibility of chart and revaluations to false on add screen
                    grpRevaluations.Visible = False
                    btnCloseShortPosition.Visible = False
                    chtStockPriceAndHolding.Visible = False

                    'Enable the tab controls
                    EnableControls(tbpMain)
                    EnableControls(tbpAdditional)

                Case FormMode.View
                    'Remove unwanted buttons 
                    btnAdd.Visible = False
                    btnCancel.Visible = False

                    'Add back favourite buttons
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True

                    'Enable the treeview
                    trvItems.Enabled = True

                    'Disable the tab controls until value is selected
                    tbcMain.Enabled = False

                    'Display the text field to see the ID of the asset
                    txtID.Visible = True
                    lblID.Visible = True

                    'Always set the overall asset display area to a null string
                    lblAssetDisplay.Text = ""

                    'Dispose of the previously selected attachments
                    ctrAttachments.ClearLinkedObject()

                    'Unlock the revaluation gui area
                    grpRevaluations.Visible = True

                    'When loading the stock price and holding chart, the chart shall
                    ' not be displayed as it shall be setback as invisible. 
                    chtStockPriceAndHolding.Data.Clear()
                    chtStockPriceAndHolding.Visible = False
                    ' hide the close the short position button
                    btnCloseShortPosition.Visible = False

                    LnkAddMore.Visible = False

            End Select
            ' enuMode is assigned only after the controls are updated, so reading Mode inside this
            ' setter still returns the previous mode.
            chtStockPriceAndHolding.Refresh()
            enuMode = Value

        End Set

    End Property

    ''' <summary>
    ''' Rebuilds the tree from the entity's assets of this class. Each lot is grouped under Current,
    ''' Sold or Short, then under a node for its Code.
    ''' </summary>
    Private Sub DrawTree()

        'Set the current display to nothing first
        blnDrawingTree = True
        trvItems.Nodes.Clear()
        blnDrawingTree = False

        'Render the asset class, sorted alphabetically within code, and grouped into current, sold and short
        Dim strAssetName As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber).Name
        Dim trnAssetClass As New TreeNode("Current " + strAssetName)
        Dim trnAssetTypeSold As New TreeNode("Sold " + strAssetName)
        Dim trnAssetTypeShort As New TreeNode("Short " + strAssetName)

        Dim trnLastCurrentStock As New Hashtable
        Dim trnLastSoldStock As New Hashtable
        Dim trnLastShortStock As New Hashtable

        Dim arrValues As New ArrayList(GlobalValues.CurrentEntity.AssetCollection.Items)
        arrValues.Sort()
        'Assign the financial standards in the list, to the tree view based on the current class type
        For Each astChild As Asset In arrValues
            ' Every asset with this class number must be a FinancialStandard, or the CType below
            ' throws InvalidCastException.
            If astChild.AssetClassNumber.Equals(AssetClassNumber) Then
                'Work out which part of the treeview to place the current financial standard
                Dim finChild As FinancialStandard = CType(astChild, FinancialStandard)
                Dim trnSubChild As TreeNode = New TreeNode(astChild.ToString)
                trnSubChild.Tag = astChild
                ' A lot whose status is not Current, Sold or Short gets no node and does not
                ' appear in the tree.
                If finChild.Status = AssetStatus.Current Then
                    If trnLastCurrentStock.ContainsKey(finChild.Code) Then
                        CType(trnLastCurrentStock(finChild.Code), TreeNode).Nodes.Add(trnSubChild)
                    Else
                        ' The first lot seen for a code creates that code's group node. Later lots
                        ' with the same code join it.
                        trnLastCurrentStock.Add(finChild.Code, New TreeNode(finChild.Code))
                        CType(trnLastCurrentStock(finChild.Code), TreeNode).Nodes.Add(trnSubChild)
                    End If
                ElseIf finChild.Status = AssetStatus.Sold Then
                    If trnLastSoldStock.ContainsKey(finChild.Code) Then
                        CType(trnLastSoldStock(finChild.Code), TreeNode).Nodes.Add(trnSubChild)
                    Else
                        trnLastSoldStock.Add(finChild.Code, New TreeNode(finChild.Code))
                        CType(trnLastSoldStock(finChild.Code), TreeNode).Nodes.Add(trnSubChild)
                    End If
                ElseIf finChild.Status = AssetStatus.Short Then
                    If trnLastShortStock.ContainsKey(finChild.Code) Then
                        CType(trnLastShortStock(finChild.Code), TreeNode).Nodes.Add(trnSubChild)
                    Else
                        trnLastShortStock.Add(finChild.Code, New TreeNode(finChild.Code))
                        CType(trnLastShortStock(finChild.Code), TreeNode).Nodes.Add(trnSubChild)
                    End If
                End If
            End If
        Next

        ' Finally add all the stock into the treeview.

        For Each strCurrentStockCode As String In trnLastCurrentStock.Keys
            trnAssetClass.Nodes.Add(CType(trnLastCurrentStock(strCurrentStockCode), TreeNode))
        Next
        For Each strSoldStockCode As String In trnLastSoldStock.Keys
            trnAssetTypeSold.Nodes.Add(CType(trnLastSoldStock(strSoldStockCode), TreeNode))
        Next
        For Each strShortStockCode As String In trnLastShortStock.Keys
            trnAssetTypeShort.Nodes.Add(CType(trnLastShortStock(strShortStockCode), TreeNode))
        Next
        ' Current and Sold roots are always added, even when empty. Short is added only when it
        ' holds at least one code.
        trvItems.Nodes.Add(trnAssetClass)
        trvItems.Nodes.Add(trnAssetTypeSold)
        If trnAssetTypeShort.Nodes.Count > 0 Then trvItems.Nodes.Add(trnAssetTypeShort)
        trnAssetClass.Expand()
    End Sub

    ''' <summary>
    ''' Load the current asset allocation table from the asset class defined item stored in the entity asset allocation table
    ''' </summary>
    ''' <remarks>
    ''' If there is not an asset select then the default asset allocation percentages are loaded based of the class Id.
    ''' If the an asset has been selected for edit the load the assets current
    ''' </remarks>
    Private Sub LoadAssetAllocationsTable()

        ' Rows are placed at Controls.Count * 24, so the panel must be cleared first or new rows
        ' would stack below the old ones. For example, the third row lands at y = 48.
        pnlAssetAllocation.Controls.Clear()

        'Load all of the items in the asset allocation table.
        txtTotal.Text = "0.00"
        Dim aapAllocationLine As AllocationPercentageLine
        For Each aauChild As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.SortedList
            aapAllocationLine = New AllocationPercentageLine
            aapAllocationLine.lblAllocationCategoryName.Text = aauChild.Name
            aapAllocationLine.vtxPercentage.Text = "0.00"
            aapAllocationLine.Location = New System.Drawing.Point(0, pnlAssetAllocation.Controls.Count * 24)
            ' Rows at even positions (0, 2, 4, ...) get the light background, giving alternating
            ' shading.
            If ((pnlAssetAllocation.Controls.Count Mod 2) = 0) Then
                aapAllocationLine.BackColor = SystemColors.ControlLight
            End If

            'Provide an event handler for the allocation changed
            AddHandler aapAllocationLine.vtxPercentage.TextChanged, AddressOf AllocationChaged
            pnlAssetAllocation.Controls.Add(aapAllocationLine)
        Next

        If objCurrentAsset Is Nothing Then
            'Load the default percentages if a new asset is being added
            Dim acyCurrentClass As AssetClass
            acyCurrentClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber)
            For Each auiChild As AssetAllocationUnit In acyCurrentClass.DefaultAssetAllocationTable.SortedList
                'Locate the item.
                For Each alpChild As AllocationPercentageLine In pnlAssetAllocation.Controls
                    ' Matching is by category name. Units with no matching line are ignored, and
                    ' lines with no matching unit keep "0.00".
                    If alpChild.lblAllocationCategoryName.Text.Equals(auiChild.Name) Then
                        alpChild.vtxPercentage.Text = auiChild.Percentage
                    End If
                Next
            Next
        Else
            'Load the allocations from the asset
            For Each auiChild As AssetAllocationUnit In objCurrentAsset.AssetAllocationTable.SortedList
                'Locate the item.
                For Each alpChild As AllocationPercentageLine In pnlAssetAllocation.Controls
                    If alpChild.lblAllocationCategoryName.Text.Equals(auiChild.Name) Then
                        alpChild.vtxPercentage.Text = auiChild.Percentage
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' The asset class holds all of the information in regards to the defined fields.  In Edit mode these are loaded.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadUserDefinedValues()
        pnlUserDefined.Controls.Clear()

        'Load all of the displayed user defined fields of the asset class.
        Dim acyAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)
        Dim udyUser As UserDefinedDisplay
        For Each udyChild As UserDefined In acyAssetClass.UserDefinedCollection
            If udyChild.Displayed Then
                udyUser = New UserDefinedDisplay
                udyUser.lblKey.Text = udyChild.Label
                udyUser.Location = New System.Drawing.Point(0, pnlUserDefined.Controls.Count * 24)
                pnlUserDefined.Controls.Add(udyUser)
            End If
        Next

        If Not objCurrentAsset Is Nothing Then
            'Load the user defined values from the asset
            Dim strKey As String
            For Each udyChild As UserDefinedDisplay In pnlUserDefined.Controls
                ' Values are keyed by the field label. Nothing means no value is stored, and the
                ' text box stays as created.
                strKey = objCurrentAsset.UserDefinedTable.Item(udyChild.lblKey.Text)
                If Not strKey Is Nothing Then udyChild.txtValue.Text = strKey
            Next
        End If

        ' When no fields are displayed, the panel is empty and the explanatory label is shown
        ' instead.
        If pnlUserDefined.Controls.Count = 0 Then
            lblUserDefInfo.Text = "(none of the fields are assigned to be displayed)"
            lblUserDefInfo.Visible = True
        Else
            lblUserDefInfo.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Load the registry of asset holding from the asset object
    ''' </summary>
    ''' <remarks>
    '''No data is used if a new asset is being selected 
    '''Must take into consideration short and sold assets 
    ''' </remarks>
    Public Sub LoadOwnershipRecords()

        pnlOwnership.Controls.Clear()
        If Not objCurrentAsset Is Nothing Then
            Dim lblChild As Label
            Dim arrDateList As New ArrayList(objCurrentAsset.OwnershipRecord.Records.Keys)
            ' Dates are sorted so the ownership history reads oldest first.
            arrDateList.Sort()
            For Each datChild As Date In arrDateList
                lblChild = New Label
                lblChild.Width = 300
                ' The date uses the short date pattern ("d") of the entity's culture, not the
                ' machine's.
                lblChild.Text = "On " & datChild.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " " & Utilities.FormatNumber(objCurrentAsset.OwnershipRecord.Records(datChild), 6, True) & " units owned"
                lblChild.Location = New System.Drawing.Point(0, pnlOwnership.Controls.Count * 23)
                pnlOwnership.Controls.Add(lblChild)
            Next
        End If

    End Sub

    ''' <summary>
    '''  Load the ownership table from the current asset object and also the current business card
    ''' </summary>
    ''' <remarks>
    ''' If a buisness card has already been saved for the asset, then load the percentage that has been saved.
    ''' If a business card was not saved then use the investor's percentage 
    ''' Add an event handler so that the percentage total shall be updated on the financial standards screen
    ''' </remarks>
    Private Sub LoadOwnershipTable()
        pnlOwnershipTable.Controls.Clear()
        Dim decPercentageTotal As Decimal = Nothing

        If Not objCurrentAsset Is Nothing Then
            'Load the ownership table from the business card and the investor's percentages from each business card
            If Not objCurrentAsset.OwnershipTable Is Nothing Then
                Dim cdyThisCard As BusinessCard
                Dim otlChild As OwnershipTableLine
                For Each cdyThisCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                    otlChild = New OwnershipTableLine
                    ' The handler is attached before the text is set, so each line's initial value
                    ' already raises OwnershipTableChanged.
                    AddHandler otlChild.dtxInvestorPercentage.TextChanged, AddressOf OwnershipTableChanged
                    otlChild.Tag = cdyThisCard
                    otlChild.lblInvestorName.Text = cdyThisCard.CardName
                    ' Investors absent from the saved table are shown with 0.
                    If objCurrentAsset.OwnershipTable.ContainsKey(cdyThisCard.ID) Then
                        otlChild.dtxInvestorPercentage.Text = objCurrentAsset.OwnershipTable(cdyThisCard.ID)
                    Else
                        otlChild.dtxInvestorPercentage.Text = "0"
                    End If
                    decPercentageTotal += objCurrentAsset.OwnershipTable(cdyThisCard.ID)
                    otlChild.Location = New System.Drawing.Point(0, pnlOwnershipTable.Controls.Count * 24)
                    pnlOwnershipTable.Controls.Add(otlChild)
                Next
            End If
        Else
            Dim cdyThisCard As BusinessCard
            Dim otlChild As OwnershipTableLine

            For Each cdyThisCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                otlChild = New OwnershipTableLine
                'Add default percentage of zero for each investor
                AddHandler otlChild.dtxInvestorPercentage.TextChanged, AddressOf OwnershipTableChanged
                otlChild.Tag = cdyThisCard
                otlChild.lblInvestorName.Text = cdyThisCard.CardName
                otlChild.dtxInvestorPercentage.Text = "0"
                otlChild.Location = New System.Drawing.Point(0, pnlOwnershipTable.Controls.Count * 24)
                pnlOwnershipTable.Controls.Add(otlChild)

            Next
            ' The 100% default applies only when adding and there is exactly one investor. The
            ' caller must set Mode to Add before calling this.
            If (Mode = FormMode.Add) AndAlso (GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly.Count = 1) Then
                CType(Me.pnlOwnershipTable.Controls(0), OwnershipTableLine).dtxInvestorPercentage.Text = "100.00"
                Me.btnSave.Enabled = True
            End If
        End If
        ' Recomputes the total once at the end, which also covers the case of no investors.
        ' OwnershipTableChanged must accept Nothing for both arguments.
        OwnershipTableChanged(Nothing, Nothing)
    End Sub

#End Region 'Form Functions

#Region "Form Event Handlers"

    ''' <summary>
    ''' On exit if the data has changed then check whether the screen is to saved
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        'Check to see if the data on the screen has changed since a property save.
        If Not FormState Is Nothing Then
            ' Only the state of the tab control is compared with the snapshot, so changes outside
            ' tbcMain never trigger the prompt.
            If Not FormState.Equals(ControlState(tbcMain)) Then
                Select Case MessageBox.Show("The contents of this record has been changed." + vbNewLine + "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                    Case Windows.Forms.DialogResult.Yes
                        ' prevent the combo tree from selecting another node
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        ' Always check data validity prior to any save
                        If ValidateInformation() Then
                            ' save without displaying a nolonger update message
                            'in the case of exit, the mesage is set to true
                            SaveChanges(True)
                        Else
                            AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                            Exit Sub
                        End If
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect

                    Case Windows.Forms.DialogResult.No
                        ' Clearing the snapshot stops any later check from prompting again for the
                        ' discarded edits.
                        FormState = Nothing
                    Case Windows.Forms.DialogResult.Cancel
                        ' Cancel keeps the form open with the edits intact.
                        Exit Sub
                End Select
            End If
        End If
        ' Reached when there is no snapshot, nothing changed, the user chose No, or validation
        ' passed and the save ran.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Event Handler for clicking on add new.  If the values were in edit mode that were changed then any changes saved
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click

        'Check to see if the data on the screen has changed since a property save.
        If Not FormState Is Nothing Then
            ' Same save prompt as on exit, so unsaved edits are not lost when a new asset is
            ' started.
            If Not FormState.Equals(ControlState(tbcMain)) Then
                Select Case MessageBox.Show("The contents of this record has been changed." + vbNewLine + "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                    Case Windows.Forms.DialogResult.Yes
                        ' prevent the combo tree from selecting another node
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        ' Always check data validity prior to any save
                        If ValidateInformation() Then
                            ' save without displaying a nolonger update message
                            SaveChanges(True)
                        Else
                            AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                            Exit Sub
                        End If
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect

                    Case Windows.Forms.DialogResult.No
                        FormState = Nothing
                    Case Windows.Forms.DialogResult.Cancel
                        Exit Sub
                End Select
            End If
        End If
        ' Cleared before the tables are reloaded, so they show class defaults and zero ownership
        ' rather than the previous asset's values.
        objCurrentAsset = Nothing
        ' When adding new financial asset, the chart shall not be visible.
        chtStockPriceAndHolding.Data.Clear()
        ClearControls(tbcMain)
        ' Must come before LoadOwnershipTable so the single-investor 100% default is applied.
        Mode = FormMode.Add
        LoadAssetAllocationsTable()
        txtOwnershipTableTotal.Text = Utilities.FormatNumber(0D, 2, True)
        LoadOwnershipTable()
        tbcMain.SelectedIndex = 0

        'Determine what the default exchange is.  If not it shall open on disabled, else focus will be set there
        Dim strDefault As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber).DefaultExchangeID
        ' DefaultExchangeID must not be Nothing here, or Trim throws. An empty or blank value
        ' means the class has no default exchange.
        If strDefault.Trim.Length > 0 Then
            For Each objItem As Object In cmbExchanges.Items
                ' The TypeOf check skips the "-- None --" string at index 0.
                If TypeOf objItem Is Exchange AndAlso (CType(objItem, Exchange)).ID.Equals(strDefault) Then
                    cmbExchanges.SelectedItem = objItem
                    ' With a default exchange found, focus moves on to the purchase type. If the
                    ' ID matches no exchange, neither list opens and "-- None --" stays selected.
                    cmbPurchaseType.DroppedDown = True
                    Exit For
                End If
            Next
        Else
            cmbExchanges.DroppedDown = True
        End If
        ' The snapshot is taken after the defaults are applied, so the defaults alone do not count
        ' as a change on exit.
        FormState = ControlState(tbcMain)

        'To account for situations when an asset already selected in treeview so back color highlighted when adding
        SelectedNode = Nothing

    End Sub

    ''' <summary>
    ''' Cancel the adding of an asset if that is pressed when adding an asset to the treeview
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clears the entries before switching to View, so the discarded values do not remain on
        ' screen.
        ClearControls(tbcMain)
        Mode = FormMode.View
        tbcMain.Enabled = False
        objCurrentAsset = Nothing
        ' With no snapshot, a later Exit or Add New skips the save prompt for the cancelled add.
        FormState = Nothing
        SelectedNode = Nothing

    End Sub

#End Region 'Form Event Handlers

End Class
