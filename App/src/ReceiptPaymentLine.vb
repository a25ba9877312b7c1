Option Strict On

Public Class ReceiptPaymentLine

    ''' <summary>
    ''' Kept in step with the account picker by the Filter setter.
    ''' </summary>
    Private enuFilter As AccountPickerFilter
    Private strPaymentReceiptType As String

    ''' <summary>
    ''' Picks the branch in LineItems and so whether the lines are credits (Receipt) or debits
    ''' (Payment).
    ''' </summary>
    Private enuPaymentOrReceipt As PaymentOrReceipt

    ''' <summary>
    ''' Carries no arguments, so listeners must read Amount, TaxAmount, Account or LineItems again
    ''' after it fires.
    ''' </summary>
    Public Event Updated()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Utilities.SetToLocal(Me)
        Utilities.ClearControls(Me)

    End Sub

    ''' <summary>
    ''' Index 0 of each combo is a plain string placeholder, so the rest of the class uses TypeOf
    ''' checks rather than index tests to tell a real selection from none.
    ''' </summary>
    Private Sub ReceiptPaymentLine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim tax As ConsumptionTax
        cboTax.Items.Clear()
        cboTax.Items.Add("None")
        For Each tax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items

            cboTax.Items.Add(tax)

        Next tax
        ' Moving from -1 to 0 fires cboTax_SelectedIndexChanged, so Updated is raised once during
        ' load.
        cboTax.SelectedIndex = 0

        Dim bc As BusinessCard
        cboInvestor.Items.Clear()
        cboInvestor.Items.Add("--None--")
        For Each bc In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly

            cboInvestor.Items.Add(bc)

        Next bc
        cboInvestor.SelectedIndex = 0

        cboAsset.Items.Clear()
        cboAsset.Items.Add("--None--")
        ' The asset list is built for today's date, not for the date on the host form.
        cboAsset.Items.AddRange(AssetHelper.GetAssetList(Today).ToArray)
        cboAsset.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Don't forget to set this property!!!
    ''' </summary>
    Public Property PaymentReceiptType() As String
        Get
            Return strPaymentReceiptType
        End Get
        Set(ByVal value As String)
            strPaymentReceiptType = value
        End Set
    End Property

    Public Property PaymentOrReceipt() As PaymentOrReceipt
        Get
            Return (enuPaymentOrReceipt)
        End Get
        Set(ByVal value As PaymentOrReceipt)
            enuPaymentOrReceipt = value
        End Set
    End Property

    ''' <summary>
    ''' This filter will be used to filter-th accounts shown in the account picker
    ''' browser
    ''' </summary>
    Public Property Filter() As AccountPickerFilter
        Get
            Return (enuFilter)
        End Get
        Set(ByVal Value As AccountPickerFilter)
            enuFilter = Value
            ' Passed on to the picker so the accounts it offers match the filter.
            aclAccount.Filter = Value
        End Set
    End Property

    Public ReadOnly Property Account() As Account
        Get
            Return (aclAccount.Account)
        End Get
    End Property

    Public ReadOnly Property Amount() As Decimal
        Get
            ' Treated everywhere as the gross figure that includes any consumption tax.
            Return (cbxAmount.DecimalValue)
        End Get
    End Property

    Public ReadOnly Property TaxAmount() As Decimal
        Get
            ' The "None" placeholder is a string, so no tax selected gives 0.
            If TypeOf cboTax.SelectedItem Is ConsumptionTax Then

                Dim decAmountToTax As Decimal
                decAmountToTax = cbxAmount.DecimalValue
                ' Backs tax out of a tax-inclusive amount as gross - gross / (1 + rate); e.g. 110
                ' at 10% gives 110 - 100 = 10.00. Decimal.Round with no mode rounds a midpoint to
                ' the even digit.
                Dim decTaxAmount As Decimal = Decimal.Round(decAmountToTax - (decAmountToTax / (1 + CType(cboTax.SelectedItem, ConsumptionTax).Percentage / 100)), 2)
                Return (decTaxAmount)

            Else

                Return (0D)

            End If
        End Get
    End Property

    Private Sub cboTax_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTax.SelectedIndexChanged

        ' Lets the host form rebuild its totals or tax line for the new rate.
        RaiseEvent Updated()

    End Sub

    Public ReadOnly Property LineItems() As System.Collections.ArrayList
        Get
            Dim lstLineItems As New ArrayList
            Dim intTestLoop As Integer
            ' The loop bound is 0 or 1, so the body runs at most once. A missing account or a zero
            ' amount skips it and the property returns Nothing rather than an empty list. Negative
            ' amounts still produce lines.
            If Me.Account Is Nothing OrElse Me.Amount = 0 Then
                intTestLoop = 0
            Else
                intTestLoop = 1
            End If
            For intLoop As Integer = 0 To intTestLoop - 1

                Dim lstItemIDs As ArrayList
                ' With "--None--" selected, lstItemIDs stays Nothing and is passed as such. A
                ' FinancialBlock expands to the IDs of all its assets.
                If TypeOf cboAsset.SelectedItem Is FinancialBlock Then

                    lstItemIDs = New ArrayList
                    For Each fa As FinancialBase In CType(cboAsset.SelectedItem, FinancialBlock).Assets

                        lstItemIDs.Add(fa.ID)

                    Next

                ElseIf TypeOf cboAsset.SelectedItem Is PhysicalAsset Then

                    lstItemIDs = New ArrayList
                    lstItemIDs.Add(CType(cboAsset.SelectedItem, PhysicalAsset).ID)

                End If

                ' Empty strings stand for no investor or no tax on the line.
                Dim strInvestorID As String = ""
                If TypeOf cboInvestor.SelectedItem Is BusinessCard Then

                    strInvestorID = CType(cboInvestor.SelectedItem, BusinessCard).ID

                End If

                Dim strTaxID As String = ""
                If TypeOf cboTax.SelectedItem Is ConsumptionTax Then

                    strTaxID = CType(cboTax.SelectedItem, ConsumptionTax).ID

                End If

                Select Case Me.PaymentOrReceipt

                    Case PaymentOrReceipt.Receipt

                        Dim intCreditDebit As LineItemType = LineItemType.Credit
                        Dim decTaxAmount As Decimal = Me.TaxAmount

                        ' The account receives the net amount; e.g. 110 at 10% credits 100 to the
                        ' account and 10 to the tax's collected account.
                        Dim decAmountAttributedToAccount As Decimal = cbxAmount.DecimalValue - decTaxAmount

                        Dim li As LineItem
                        li = New LineItem(Account.Number, decAmountAttributedToAccount, intCreditDebit, lstItemIDs, strInvestorID, strTaxID, False, False)
                        lstLineItems.Add(li)

                        ' The tax line is added only for a positive tax, so a zero or negative
                        ' amount yields just the account line.
                        If decTaxAmount > 0 Then

                            Dim strTaxExpenseAccountNumber As String = CType(cboTax.SelectedItem, ConsumptionTax).CollectedAccountNumber
                            Dim LtoAdd As LineItem = New LineItem(strTaxExpenseAccountNumber, decTaxAmount, intCreditDebit, Nothing, "", "", False, False)
                            LtoAdd.AutoGeneratedTax = True
                            lstLineItems.Add(LtoAdd)

                        End If

                        Return (lstLineItems)

                    Case PaymentOrReceipt.Payment

                        Dim intCreditDebit As LineItemType = LineItemType.Debit
                        Dim decInputCreditAmount As Decimal = 0D
                        Dim decCostOfSaleAmount As Decimal = 0D
                        If TypeOf cboTax.SelectedItem Is ConsumptionTax Then

                            ' The payment tax is split into a recoverable input credit and a
                            ' remainder sent to expense; e.g. tax 10.00 with InputCreditPercent 60
                            ' gives 6.00 and 4.00. The remainder is found by subtraction, so the
                            ' two always add back to TaxAmount.
                            decInputCreditAmount = Decimal.Round(Me.TaxAmount * (CType(cboTax.SelectedItem, ConsumptionTax).InputCreditPercent / 100), 2)
                            decCostOfSaleAmount = Me.TaxAmount - decInputCreditAmount
                        End If

                        ' TaxAmount is worked out again on each read from the current control
                        ' state, so these figures match only while the controls stay unchanged.
                        Dim decAmountAttributedToAccount As Decimal = cbxAmount.DecimalValue - TaxAmount
                        Dim li As LineItem
                        li = New LineItem(Account.Number, decAmountAttributedToAccount, intCreditDebit, lstItemIDs, strInvestorID, strTaxID, False, False)
                        lstLineItems.Add(li)

                        ' Zero parts are skipped; any non-zero value, negative included, gets its
                        ' own debit line.
                        If Not decInputCreditAmount = 0 Then

                            Dim strInputCreditAccountNumber As String = CType(cboTax.SelectedItem, ConsumptionTax).PaidAccountNumber
                            Dim lineitem As LineItem = New LineItem(strInputCreditAccountNumber, decInputCreditAmount, intCreditDebit, Nothing, "", "", False, False)
                            lineitem.AutoGeneratedTax = True
                            lstLineItems.Add(lineitem)

                        End If

                        If Not decCostOfSaleAmount = 0 Then

                            Dim strCostExpenseAccountNumber As String = CType(cboTax.SelectedItem, ConsumptionTax).ExpenseAccountNumber
                            Dim LtoAdd As LineItem = New LineItem(strCostExpenseAccountNumber, decCostOfSaleAmount, intCreditDebit, Nothing, "", "", False, False)
                            LtoAdd.AutoGeneratedTax = True
                            lstLineItems.Add(LtoAdd)

                        End If

                        Return (lstLineItems)

                End Select

            Next

            ' Reached when the loop body did not run or PaymentOrReceipt matched neither case.
            Return Nothing

        End Get
    End Property

    ''' <summary>
    ''' This event only used to raise the updated event so that the higher level GUI can create the 
    ''' tax line if necessary
    ''' </summary>
    Private Sub cbxAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAmount.TextChanged

        ' Fires on every keystroke in the amount box, so listeners recompute often.
        RaiseEvent Updated()

    End Sub


#Region " Methods used to seperate an amount by ID "
    ''' Dicoverwrites and retuns the amount id hashtable
    ''' The output hashtable uses the id as the key and the amount to attache to this id as
    ''' value
    ''' argSplitApproach determines wheathe discoverwrite happens by number of units or
    ''' by proportion of book cost involved
    Private Function CreateIDsToAmountsTable(ByVal argTotalAmountToAllocate As Decimal, _
     ByVal argAssetIDCollection As ArrayList, Optional ByVal argSplitApproach _
     As RevenueSplitApproach = RevenueSplitApproach.ByNumberOfUnits) As Hashtable

        ' Splits argTotalAmountToAllocate across the given asset IDs in proportion to a weight for
        ' each one, returning a Hashtable from ID to Decimal share. Any rounding remainder from
        ' the division goes to the largest share, so the shares add up exactly to the total.
        Dim ht As New Hashtable

        'This function could be refactored to be more efficient, but I have decided not 
        'to for it's easier to understand this way and as such easier to maintain

        Dim hstIDtoWeight As Hashtable    'The key is the id and the value is the weight of
        '                                 'That item
        Dim decTotalWeight As Decimal

        Select Case argSplitApproach

            Case RevenueSplitApproach.ByCostBase

                Dim decWeightOfCurrentID As Decimal

                '****************************************************************************
                'First, we need to figure out the weight of each item, this is either
                'the book value for the items if its a collective account or the number
                'of units for stock items
                '****************************************************************************
                hstIDtoWeight = New Hashtable
                For Each strID As String In argAssetIDCollection

                    Dim asItem As Asset
                    ' Each ID is looked up in the current entity's asset collection and cast to
                    ' Asset.
                    asItem = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strID), Asset)

                    Dim decItemWeight As Decimal = 0D

                    If TypeOf asItem Is FinancialBase Then

                        ' A financial item weighs its cost per unit times the value its default
                        ' property returns for the host form's date. If the control sits on
                        ' neither FrmCashReceipt nor FrmCashPayment, the weight stays 0.
                        If TypeOf Me.FindForm Is FrmCashReceipt Then
                            decItemWeight = CType(asItem, FinancialBase).CostBasePerUnit * _
                             CType(asItem, FinancialBase)(CType(Me.FindForm, FrmCashReceipt).dctDate.DateValue)
                        End If
                        If TypeOf Me.FindForm Is FrmCashPayment Then
                            decItemWeight = CType(asItem, FinancialBase).CostBasePerUnit * _
                             CType(asItem, FinancialBase)(CType(Me.FindForm, FrmCashPayment).dctDate.DateValue)
                        End If

                    Else

                        ' Any asset that is not a FinancialBase is cast to PhysicalAsset and
                        ' weighted by its whole cost base.
                        decItemWeight = CType(asItem, PhysicalAsset).CostBase

                    End If

                    ' A duplicate ID in the input makes Hashtable.Add throw ArgumentException.
                    hstIDtoWeight.Add(strID, decItemWeight)
                    decTotalWeight += decItemWeight

                Next

                '****************************************************************************
                'Then we calculate the amount for each of those items
                '****************************************************************************
                For Each strID As String In hstIDtoWeight.Keys

                    decWeightOfCurrentID = _
                    CType(hstIDtoWeight(strID), Decimal)

                    ' A total weight of zero makes this Decimal division throw
                    ' DivideByZeroException.
                    Dim decLocalWeightPercentage As Decimal = decWeightOfCurrentID / decTotalWeight
                    ' E.g. 100 over weights 1, 1 and 1 gives each ID 100 × 0.333…, unrounded, so
                    ' the sum falls short of 100 by a tiny amount.
                    Dim decAmountAssignedToID As Decimal = _
                     argTotalAmountToAllocate * decLocalWeightPercentage

                    ht.Add(strID, decAmountAssignedToID)

                Next

            Case RevenueSplitApproach.ByNumberOfUnits

                Dim decWeightOfCurrentID As Decimal

                '****************************************************************************
                'First, we need to figure out the weight of each item, this is either
                'the book value for the items if its a collective account or the number
                'of units for stock items
                '****************************************************************************
                hstIDtoWeight = New Hashtable
                For Each strID As String In argAssetIDCollection

                    Dim asItem As Asset
                    asItem = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strID), Asset)

                    Dim decItemWeight As Decimal = 0D

                    If TypeOf asItem Is FinancialBase Then

                        If TypeOf Me.FindForm Is FrmCashReceipt Then
                            ' In the unit split a financial item weighs only the value its default
                            ' property returns for the form's date, without any cost factor.
                            decItemWeight = _
                            CType(asItem, FinancialBase)(CType(Me.FindForm, FrmCashReceipt).dctDate.DateValue)
                        End If
                        If TypeOf Me.FindForm Is FrmCashPayment Then
                            decItemWeight = _
                            CType(asItem, FinancialBase)(CType(Me.FindForm, FrmCashPayment).dctDate.DateValue)
                        End If

                    Else

                        ' Each non-financial asset counts as a single unit.
                        decItemWeight = 1D

                    End If

                    hstIDtoWeight.Add(strID, decItemWeight)
                    decTotalWeight += decItemWeight

                Next

                '****************************************************************************
                'Then we calculate the amount for each of those items
                '****************************************************************************
                For Each strID As String In hstIDtoWeight.Keys

                    decWeightOfCurrentID = _
                     CType(hstIDtoWeight(strID), Decimal)

                    Dim decLocalWeightPercentage As Decimal = decWeightOfCurrentID / decTotalWeight
                    Dim decAmountAssignedToID As Decimal = _
                     argTotalAmountToAllocate * decLocalWeightPercentage

                    ht.Add(strID, decAmountAssignedToID)

                Next

        End Select

        '************************************
        ' Make sure that everything is
        ' entirely accounted for
        '************************************

        Dim decNewTotalAllocated As Decimal
        Dim strLargestID As String = ""
        Dim decLargestIDAmount As Decimal = 0D
        ' Totals what was handed out and finds the largest share. On a tie, the first key in
        ' Hashtable order keeps the place, because the test is strictly less-than.
        For Each strID As String In ht.Keys

            decNewTotalAllocated += CDec(ht(strID))

            If decLargestIDAmount < CDec(ht(strID)) Then

                strLargestID = strID
                decLargestIDAmount = CDec(ht(strID))

            End If

        Next

        If Not decNewTotalAllocated = argTotalAmountToAllocate Then

            Dim decAmountToExchange As Decimal = argTotalAmountToAllocate - decNewTotalAllocated
            ' The difference, e.g. the tiny shortfall from three thirds of 100, is added to the
            ' largest share so the table sums to the requested total.
            ht(strLargestID) = decLargestIDAmount + decAmountToExchange

        End If

        Return (ht)

    End Function

#End Region

    Private Sub aclAccount_AccountChanged(ByVal argAccount As Account) Handles aclAccount.AccountChanged

        ' Lets the host form react to a new account, for instance by reading LineItems again.
        RaiseEvent Updated()

    End Sub

    Private Sub cboInvestor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInvestor.SelectedIndexChanged

        ' An investor and an asset are mutually exclusive on a line. Resetting the asset to 0
        ' fires its handler, which does nothing at index 0, so the two handlers never loop.
        If Not cboInvestor.SelectedIndex = 0 Then cboAsset.SelectedIndex = 0

    End Sub

    Private Sub cboAsset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAsset.SelectedIndexChanged

        ' Mirror of the investor rule: choosing an asset clears any investor.
        If Not cboAsset.SelectedIndex = 0 Then cboInvestor.SelectedIndex = 0

    End Sub

End Class
