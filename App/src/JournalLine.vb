Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports System.Collections

<Serializable()> _
Public Class JournalLine

    Public Delegate Sub UpdatedEventHandler()
    Public Event Updated As UpdatedEventHandler

    Private enuFilter As AccountPickerFilter
    Private enuJournalType As JournalType

    Public Sub New()
        InitializeComponent()
        Utilities.SetToLocal(Me)
        Utilities.ClearControls(Me)
    End Sub

    Private Sub JournalLine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Add all the Consumption and Sales taxes to the combobox
        Me.cboTax.Items.Clear()
        ' "None" must stay at index 0. CheckTaxes resets to index 0, and LineItems treats any
        ' non-ConsumptionTax item as no tax.
        Me.cboTax.Items.Add("None")
        For Each objTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            Me.cboTax.Items.Add(objTax)
        Next
        Me.cboTax.SelectedIndex = 0

        ' Add all of the investors to the investor list
        Me.cboInvestor.Items.Clear()
        ' Index 0 means no investor. The investor and asset handlers use index 0 as the cleared
        ' state.
        Me.cboInvestor.Items.Add("--None--")
        For Each objBC As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
            Me.cboInvestor.Items.Add(objBC)
        Next
        Me.cboInvestor.SelectedIndex = 0

        Me.cboAsset.Items.Clear()
        Me.cboAsset.Items.Add("--None--")
        Me.cboAsset.Items.AddRange(AssetHelper.GetAssetList(Today).ToArray)

        Me.cboAsset.SelectedIndex = 0

    End Sub

    Public Property JournalType() As JournalType
        Get
            Return Me.enuJournalType
        End Get
        Set(ByVal Value As JournalType)
            Me.enuJournalType = Value

            ' Changing the journal type re-applies the tax rules, so the tax combo can be
            ' disabled, reset or changed here.
            Me.CheckTaxes()

        End Set
    End Property

    Public Property Filter() As AccountPickerFilter
        Set(ByVal value As AccountPickerFilter)
            Me.enuFilter = value
            ' The filter is kept here and also passed to the account picker, which limits the
            ' accounts it offers.
            Me.aclAccount.Filter = value
        End Set
        Get
            Return Me.enuFilter
        End Get
    End Property

    Private Sub cbxDebit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDebit.TextChanged
        ' If the Debit amount is anything but zero, the credit amount should be zero
        If Me.cbxDebit.DecimalValue <> 0 Then
            ' Clearing the credit box raises its TextChanged event. That handler only raises Updated,
            ' because the new value is zero, so the two handlers don't keep calling each other.
            If Me.cbxCredit.DecimalValue <> 0 Then
                'Only change this if it's necessary
                Me.cbxCredit.Text = Utilities.FormatAsLocalCurrency(0, Me.cbxCredit.DecimalPlaces)
            End If

        End If

        ' Raised for a zero amount too, so totals drop an amount cleared back to zero.
        RaiseEvent Updated()

    End Sub

    Private Sub cbxCredit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCredit.TextChanged
        ' If the Credit amount is anything but zero, the debit amount should be zero
        If Me.cbxCredit.DecimalValue <> 0 Then
            ' Clearing the debit box re-enters cbxDebit_TextChanged, which stops at its zero
            ' check and only raises Updated.
            If Me.cbxDebit.DecimalValue <> 0 Then
                'Only change this if it's necessary
                Me.cbxDebit.Text = Utilities.FormatAsLocalCurrency(0, Me.cbxDebit.DecimalPlaces)
            End If

        End If

        RaiseEvent Updated()

    End Sub

    Public ReadOnly Property Account() As Account
        Get
            Return Me.aclAccount.Account
        End Get
    End Property

    Public ReadOnly Property DebitAmount() As Decimal
        Get
            Return Me.cbxDebit.DecimalValue
        End Get
    End Property

    Public ReadOnly Property CreditAmount() As Decimal
        Get
            Return Me.cbxCredit.DecimalValue
        End Get
    End Property

    Public ReadOnly Property TaxAmount() As Decimal
        Get
            Dim decNetAmount As Decimal

            If Me.DebitAmount = 0 Then
                decNetAmount = Me.CreditAmount
            Else
                decNetAmount = Me.DebitAmount
            End If

        End Get
    End Property

    Private Sub cboTax_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTax.SelectedIndexChanged
        ' Any tax change, including a reset made by CheckTaxes, is reported to listeners.
        RaiseEvent Updated()

    End Sub

    Public ReadOnly Property LineItems() As ArrayList
        Get
            Dim arlItems As New ArrayList
            Dim decAmount As Decimal
            Dim enuType As LineItemType
            Dim decTaxRemitAmount As Decimal
            Dim decKept As Decimal
            Dim objCT As ConsumptionTax = Nothing
            Dim aryAssetIDList As ArrayList = Nothing
            Dim strInvestorID As String

            ' Returns Nothing when there is no account or both amounts are zero. Otherwise it
            ' returns one base item plus up to two tax items.
            If Not Me.Account Is Nothing AndAlso (Me.DebitAmount <> 0 OrElse Me.CreditAmount <> 0) Then
                ' Figure out how much this line is for
                If Me.DebitAmount <> 0 Then
                    enuType = LineItemType.Debit
                    decAmount = Me.DebitAmount
                Else
                    enuType = LineItemType.Credit
                    decAmount = Me.CreditAmount
                End If

                ' A financial block contributes the IDs of all its assets, and a physical asset
                ' contributes its own ID. Anything else, including "--None--", leaves the list as
                ' Nothing.
                If TypeOf Me.cboAsset.SelectedItem Is FinancialBlock Then
                    aryAssetIDList = New ArrayList
                    Dim objBase As FinancialBase
                    For Each objBase In CType(Me.cboAsset.SelectedItem, FinancialBlock).Assets
                        aryAssetIDList.Add(objBase.ID)
                    Next
                ElseIf TypeOf Me.cboAsset.SelectedItem Is PhysicalAsset Then
                    aryAssetIDList = New ArrayList
                    aryAssetIDList.Add(CType(Me.cboAsset.SelectedItem, PhysicalAsset).ID)
                End If

                strInvestorID = ""
                If TypeOf Me.cboInvestor.SelectedItem Is BusinessCard Then
                    ' strInvestorID stays "" when "--None--" is selected.
                    strInvestorID = CType(Me.cboInvestor.SelectedItem, BusinessCard).ID
                End If

                ' Based on what kind of journal this is, tweak the imbalancing line if necessary
                Select Case enuJournalType
                    Case JournalType.Neither
                        ' Check to make sure the Asset selected is not an Asset
                        If Not TypeOf Me.cboAsset.SelectedItem Is Asset Then
                            ' Default behavior:
                            ' Just add the items with no tax
                            arlItems.Add(New LineItem(Me.Account.Number, decAmount, enuType, aryAssetIDList, strInvestorID, "", False, False))
                        End If

                    Case JournalType.Purchase

                        ' Cast the text of the tax combo box to the ConumptionTax object
                        ' It's not selected if it's "None"
                        If TypeOf Me.cboTax.SelectedItem Is ConsumptionTax Then
                            objCT = CType(Me.cboTax.SelectedItem, ConsumptionTax)
                        End If

                        '''''''''''''''''''''''''''''''''''''''''''''''''''
                        ' For purchases tax increases SOURCE amount
                        ' Amount entered on the form is net amount
                        ''''''''''''''''''''''''''''''''''''''''''''''''''
                        Dim strTaxID As String = ""
                        If Not objCT Is Nothing Then

                            ' Determine how much tax of each kind exists for this amount
                            Dim decCleanValue As Decimal = decAmount / (1 + (objCT.Percentage / 100))
                            ' Tax is backed out of the entered amount, which already includes it.
                            ' At 10%, 110.00 gives a clean value of 100.00 and tax of 10.00, so
                            ' the account line gets 100.00. The line is reduced by the rounded
                            ' tax, so the two items always add back to the entered amount.
                            decTaxRemitAmount = Decimal.Round(decAmount - decCleanValue, cbxDebit.DecimalPlaces)
                            ' Calculate the expense amount
                            ' Subtract the sum of the tax amounts from the source
                            decAmount -= decTaxRemitAmount

                            strTaxID = objCT.ID

                        End If

                        ' Add the underlying amounts
                        arlItems.Add(New LineItem(Me.Account.Number, decAmount, enuType, aryAssetIDList, strInvestorID, strTaxID, False, False))


                        ' Add the tax credit items if necessary
                        If decTaxRemitAmount <> 0 Then
                            ' objCT can't be Nothing here, because decTaxRemitAmount stays zero
                            ' unless a tax was selected. The tax item takes the same debit or
                            ' credit side as the base line.
                            arlItems.Add(New LineItem(objCT.CollectedAccountNumber, decTaxRemitAmount, enuType, Nothing, "", "", True, False))
                        End If

                    Case JournalType.Sale

                        '''''''''''''''''''''''''''''''''''''''''''''''''''
                        ' For sales tax decreases SOURCE amount
                        ' Amount entered on the form is gross amount
                        ''''''''''''''''''''''''''''''''''''''''''''''''''
                        Dim strTaxID As String = ""

                        ' Cast the text of the tax combo box to the ConumptionTax object
                        ' It's not selected if it's "None"
                        If TypeOf Me.cboTax.SelectedItem Is ConsumptionTax Then
                            objCT = CType(Me.cboTax.SelectedItem, ConsumptionTax)
                        End If


                        If Not objCT Is Nothing Then
                            ' Determine how much tax of each kind exists for this amount
                            Dim decNetAmount As Decimal = Decimal.Round(decAmount - (decAmount / (1 + (objCT.Percentage / 100))), cbxDebit.DecimalPlaces)
                            ' Only InputCreditPercent of the tax goes to the paid account, and the
                            ' rest goes to the expense account. At 10% with a 60% input credit, a
                            ' gross of 110.00 gives 10.00 of tax, 6.00 remitted, 4.00 kept and
                            ' 100.00 on the base line.
                            decTaxRemitAmount = Decimal.Round((decNetAmount) * (objCT.InputCreditPercent / 100), cbxDebit.DecimalPlaces)
                            ' Kept is the remainder rather than a second rounding, so the three
                            ' items always add back to the gross amount.
                            decKept = decNetAmount - decTaxRemitAmount

                            ' Calculate the revenue base amount
                            ' Subtract the sum of the tax amounts from the source
                            decAmount -= decNetAmount

                            strTaxID = objCT.ID


                        End If

                        arlItems.Add(New LineItem(Me.Account.Number, decAmount, enuType, aryAssetIDList, strInvestorID, strTaxID, False, False))


                        If decTaxRemitAmount <> 0 Then
                            arlItems.Add(New LineItem(objCT.PaidAccountNumber, decTaxRemitAmount, enuType, Nothing, "", "", True, False))
                        End If
                        If decKept <> 0 Then
                            arlItems.Add(New LineItem(objCT.ExpenseAccountNumber, decKept, enuType, Nothing, "", "", True, False))
                        End If

                End Select

                ' Return all of the lineitems.  It may just be one
                Return arlItems

            Else
                ' Return nothing is there are no LineItems
                Return Nothing

            End If

        End Get

    End Property

    Public Sub CheckTaxes()

        If Me.enuJournalType = JournalType.Neither Then
            ' If the journal entry has no taxes, select None and disable the combobox
            Me.cboTax.SelectedIndex = 0
            Me.cboTax.Enabled = False
        Else
            Me.cboTax.Enabled = True
        End If

        'We want to alert the user if part of the amount entered could eventually return to them
        ' UNLESS they select an item with 100% tax rebate
        If enuJournalType = JournalType.Sale Then
            ' If the journal entry is a sale, then all taxes become funds
            ' eventually and if the cost was before or after tax had no impact
            If TypeOf Me.cboTax.SelectedItem Is ConsumptionTax Then
                ' Only a tax with a full input credit may stay selected on a sale. Any other tax
                ' falls back to "None". The index change raises Updated through
                ' cboTax_SelectedIndexChanged.
                If CType(Me.cboTax.SelectedItem, ConsumptionTax).InputCreditPercent <> 100 Then
                    cboTax.SelectedIndex = 0
                End If
            End If
        End If

    End Sub

    Private Sub cboInvestor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInvestor.SelectedIndexChanged
        ' Resetting the asset to index 0 raises its SelectedIndexChanged event. That handler
        ' ignores index 0, so the reset does not bounce back.
        If Me.cboInvestor.SelectedIndex <> 0 Then
            ' Make sure that no asset is selected.  Investor and Asset can't both be selected
            Me.cboAsset.SelectedIndex = 0
        End If

    End Sub

    Private Sub cboAsset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAsset.SelectedIndexChanged
        ' Resetting the investor to index 0 raises its event, which ignores index 0.
        If Me.cboAsset.SelectedIndex <> 0 Then
            ' Make sure that no investor is selected.  Investor and Asset can't both be selected
            Me.cboInvestor.SelectedIndex = 0
        End If
    End Sub
End Class
