' Records the closing of part or all of a short position in a financial asset, or shows an earlier
' closure read-only so that it can be reversed. The constructor decides the mode: an asset ID
' alone gives an entry form, while a ShortPositionClosing fills objPreloadClosureEvent, and Load
' then fills the fields from it and locks them. During entry, change handlers call
' UpdateTaxAmountOnPurchase or UpdateTaxAmountOnBrokerage, which call UpdateCapitalisedCost and
' then UpdateProfitAndLossAmount, so each edit refreshes the derived figures. Process runs
' ValidateInformation, builds and processes a general journal, stores a ShortPositionClosing on
' the asset, adjusts the asset's dated unit figure and saves the asset.
Imports System.Text

Public Class FrmCloseShortPosition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing field for ReferenceAssetID. Both the asset-ID constructor and the closure
    ''' constructor set it, and it is the key used for every asset lookup in the form.
    ''' </summary>
    Private strReferenceAssetID As String

    ''' <summary>
    ''' Holds a closure passed to the constructor. When it is set, Load shows that record read-only,
    ''' hides Process and shows Reverse.
    ''' </summary>
    Private objPreloadClosureEvent As ShortPositionClosing

    ''' <summary>
    ''' The combo boxes are filled here, before any preloaded closure is applied, so that
    ''' LoadShortPositionClosure can select the matching tax and bank objects.
    ''' </summary>
    Private Sub FrmCloseShortPosition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbTaxOnBrokerage.Items.Clear()
        ' The placeholder is a String, not a ConsumptionTax, so every TypeOf check later treats
        ' index 0 as "no tax selected".
        cmbTaxOnBrokerage.Items.Add("-- None --")
        For Each Tax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbTaxOnBrokerage.Items.Add(Tax)
        Next
        cmbTaxOnBrokerage.SelectedIndex = 0

        cmbTaxOnPurchasePrice.Items.Clear()
        cmbTaxOnPurchasePrice.Items.Add("-- None --")
        For Each Tax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbTaxOnPurchasePrice.Items.Add(Tax)
        Next
        cmbTaxOnPurchasePrice.SelectedIndex = 0

        cmbBankAccount.Items.Clear()
        Dim objPrimary As BankAccount
        ' If several accounts are marked primary, the last one found is selected. If none is
        ' primary, the first account is used. If there are no accounts, nothing is selected and
        ' ValidateInformation rejects the form.
        For Each objAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If objAccount.IsPrimary Then objPrimary = objAccount
            cmbBankAccount.Items.Add(objAccount)
        Next
        If objPrimary IsNot Nothing Then
            cmbBankAccount.SelectedItem = objPrimary
        ElseIf cmbBankAccount.Items.Count > 0 Then
            cmbBankAccount.SelectedIndex = 0
        End If


        If objPreloadClosureEvent IsNot Nothing Then
            Me.LoadShortPositionClosure()
            Me.btnReverse.Visible = True
        Else
            ' Math.Abs shows the outstanding count as positive whatever sign the asset's stored
            ' figure has.
            Me.lblHeader.Text = "Close Short Position (" & Math.Abs(NumberOfUnitsOutstanding) & " units outstanding)"
            Me.btnReverse.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the stored closure into the controls and then makes grpMain read-only. Derived boxes
    ''' such as tax amounts, capitalised cost and profit are assigned after the inputs they come
    ''' from, so the stored figures are what stays on screen even if change handlers recalculate
    ''' along the way.
    ''' </summary>
    Private Sub LoadShortPositionClosure()
        btnProcess.Visible = False
        With objPreloadClosureEvent
            dclDateOfTransaction.DateValue = .DateOfTransaction
            cbxCostPerUnit.DecimalValue = .CostPerUnit
            dtxNumberOfUnits.Text = .NumberOfUnits

            ' An empty tax ID is what btnProcess stores when no tax was chosen, so in that case
            ' the combo stays on "-- None --".
            If .TaxIDOnBrokerage.Trim.Length > 0 Then
                Dim objTaxOnBrokerage As ConsumptionTax = GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxIDOnBrokerage)
                cmbTaxOnBrokerage.SelectedItem = objTaxOnBrokerage
            End If

            cbxTaxAmountOnPurchasePrice.DecimalValue = .TaxAmountOnPurchasePrice

            cbxBrokerage.DecimalValue = .Brokerage

            If .TaxIDOnPurchasePrice.Trim.Length > 0 Then
                Dim objTaxOnPurchasePrice As ConsumptionTax = GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxIDOnPurchasePrice)
                cmbTaxOnPurchasePrice.SelectedItem = objTaxOnPurchasePrice
            End If

            cbxTaxAmountOnBrokerage.DecimalValue = .TaxAmountOnBrokerage
            cbxCapitalisedCost.DecimalValue = .CapitalisedCost
            cbxProfitOrLoss.DecimalValue = .ProfitOrLossAmount
            aclIncomeAccount.AccountNumber = .IncomeAccountNumber
            If Not String.IsNullOrEmpty(.BankAccountID) Then
                Dim objBankAccount As BankAccount = GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(.BankAccountID)
                cmbBankAccount.SelectedItem = objBankAccount
            End If

            ' Attachments are linked to the asset record, not to the closure itself.
            atcAttachments.SetLinkedObject( _
            GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.ReferenceAssetID) _
            )

            ' Only the direct children of grpMain are visited. Controls nested inside other
            ' containers are not locked by this loop.
            For Each ctlControl As Control In grpMain.Controls
                If TypeOf ctlControl Is TextBox Then DirectCast(ctlControl, TextBox).ReadOnly = True
                If TypeOf ctlControl Is ComboBox Then DirectCast(ctlControl, ComboBox).Enabled = False
                If TypeOf ctlControl Is LinkLabel Then DirectCast(ctlControl, LinkLabel).Enabled = False
                If TypeOf ctlControl Is AccountLine Then DirectCast(ctlControl, AccountLine).atxAccount.ReadOnly = True
                If TypeOf ctlControl Is AccountLine Then DirectCast(ctlControl, AccountLine).lnkBrowse.Enabled = False
                If TypeOf ctlControl Is DateControl Then DirectCast(ctlControl, DateControl).ReadOnly = True
            Next

        End With

    End Sub

#Region "Public properties"

    ''' <summary>
    ''' The ID of the linked Asset record which we will be dealing with
    ''' </summary>
    Public Property ReferenceAssetID() As String
        Get
            Return strReferenceAssetID
        End Get
        Set(ByVal Value As String)
            strReferenceAssetID = Value
        End Set
    End Property

    ''' <summary>
    ''' Calculates the number of units which are currently held subject to short position on the day in question
    ''' </summary>
    Public ReadOnly Property NumberOfUnitsOutstanding() As Decimal
        Get
            If Not String.IsNullOrEmpty(Me.ReferenceAssetID) Then
                Dim objAsset As FinancialBase = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.ReferenceAssetID)
                Return objAsset.Item(Today)
            Else
                Return 0
            End If
        End Get
    End Property

#End Region

#Region "Constructors"

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Entry-mode constructor. No preloaded closure is set, so Load shows the outstanding-units
    ''' header and hides Reverse.
    ''' </summary>
    Public Sub New(ByVal argReferenceAssetID As String)
        MyBase.New()
        InitializeComponent()
        ReferenceAssetID = argReferenceAssetID
    End Sub

    ''' <summary>
    ''' View-mode constructor. The asset ID comes from the closure, so asset lookups and attachments
    ''' point at the asset that the closure belongs to.
    ''' </summary>
    Public Sub New(ByVal argShortPositionClosure As ShortPositionClosing)
        MyBase.New()
        InitializeComponent()
        objPreloadClosureEvent = argShortPositionClosure
        strReferenceAssetID = argShortPositionClosure.AssetID
    End Sub
#End Region
    
    ''' <summary>
    ''' Posts the closure. After validation it builds a journal that debits the asset account and
    ''' any input-credited tax, credits the income account with the profit or loss, and credits the
    ''' bank with the total paid. It then records the closure on the asset and saves the asset.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcess.Click

        If ValidateInformation() = False Then Exit Sub

        Dim datNewDate As Date = Me.dclDateOfTransaction.DateValue  ' Purchase date of new financial instrument
        Dim decNewNumberOfUnits As Decimal = CDec(Me.dtxNumberOfUnits.Text) ' Number of units of new instrument purchased (for which is payment being made)

        Dim objLinkedFinancialStandard As FinancialStandard = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.ReferenceAssetID)

        Dim decTotalCost As Decimal = 0 ' The total cost of the new financial instrument

        ' The journal is dated on the closure date, while DateCreated records the day it was
        ' entered.
        Dim objNewTransaction As New Transaction
        objNewTransaction.DateCreated = Today.Date
        objNewTransaction.DateMarked = datNewDate
        objNewTransaction.Memo = "Closed " & decNewNumberOfUnits & " of units of a short position in " & objLinkedFinancialStandard.Code
        objNewTransaction.PaymentReceiptJournalType = "Neither"
        objNewTransaction.Type = TransactionType.GeneralJournal

        ' Despite its name, decCostPerUnit holds price times units, which is the buy-back cost.
        ' For example, 100 units at 5.00 gives 500.00, and this starts decTotalCost.
        Dim decCostPerUnit As Decimal = Me.cbxCostPerUnit.DecimalValue * CDec(Me.dtxNumberOfUnits.Text) ' The cost per unit of this financial instrument
        decTotalCost += decCostPerUnit

        ' Generate a line item on the capitalised purchase cost account of the transaction - the debit side
        Dim decCapitalisedPurchaseCost As Decimal = CDec(objLinkedFinancialStandard.CostBasePerUnit * CDec(Me.dtxNumberOfUnits.Text))
        ' The asset account is debited at the asset's CostBasePerUnit times the units closed, not
        ' at the price just entered. With a cost base of 12.00 and 100 units, the debit is
        ' 1200.00.
        Dim objCapitalCostLineItem As New LineItem(objLinkedFinancialStandard.AccountNumber, decCapitalisedPurchaseCost, LineItemType.Debit)
        objNewTransaction.LineItems.Add(objCapitalCostLineItem)

        Dim decTaxOnPurchasePriceFromCapital As Decimal = 0
        Dim decTaxOnPurchasePriceFromPAndL As Decimal = 0

        ' The tax is split into a part that cannot be credited, which goes to capital, and a
        ' credited part. For example, a tax of 100.00 with InputCreditPercent 40 gives round(100 ×
        ' 0.60, 2) = 60.00 to capital and 40.00 debited to the tax's paid account.
        If Me.cmbTaxOnPurchasePrice.SelectedItem Is Nothing = False AndAlso TypeOf Me.cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            decTaxOnPurchasePriceFromCapital = Math.Round(Me.cbxTaxAmountOnPurchasePrice.DecimalValue * (1 - (DirectCast(Me.cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax).InputCreditPercent / 100)), 2)
            decTaxOnPurchasePriceFromPAndL = Me.cbxTaxAmountOnPurchasePrice.DecimalValue - decTaxOnPurchasePriceFromCapital

            ' A zero credited part, for example when InputCreditPercent is 0, produces no line
            ' item.
            If decTaxOnPurchasePriceFromPAndL <> 0 Then
                Dim objExpenseLineItem As New LineItem( _
                DirectCast(Me.cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax).PaidAccountNumber, _
                decTaxOnPurchasePriceFromPAndL, _
                LineItemType.Debit)

                objNewTransaction.LineItems.Add(objExpenseLineItem)
            End If
        Else
            ' No tax is specified so we will assume that if the value is not zero, all the tax is to go to capital cost
            If Me.cbxTaxAmountOnPurchasePrice.DecimalValue <> 0 Then
                decTaxOnPurchasePriceFromCapital = Me.cbxTaxAmountOnPurchasePrice.DecimalValue
            End If
        End If

        ' Both parts of the tax are added to the bank credit, because the full tax amount is paid
        ' out whichever account absorbs it.
        decTotalCost += decTaxOnPurchasePriceFromCapital
        decTotalCost += decTaxOnPurchasePriceFromPAndL

        Dim decBrokerage As Decimal = Me.cbxBrokerage.DecimalValue
        decTotalCost += decBrokerage

        Dim decTaxOnBrokerageFromCapital As Decimal = 0
        Dim decTaxOnBrokerageFromPAndL As Decimal = 0

        ' Same capital and credit split as for the purchase price tax, this time applied to the
        ' tax entered on brokerage.
        If Me.cmbTaxOnBrokerage.SelectedItem Is Nothing = False AndAlso TypeOf Me.cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            decTaxOnBrokerageFromCapital = Math.Round(Me.cbxTaxAmountOnBrokerage.DecimalValue * (1 - (DirectCast(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).InputCreditPercent / 100)), 2)
            decTaxOnBrokerageFromPAndL = Me.cbxTaxAmountOnBrokerage.DecimalValue - decTaxOnBrokerageFromCapital

            If decTaxOnBrokerageFromPAndL <> 0 Then
                Dim objExpenseLineItem As New LineItem( _
                    DirectCast(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).PaidAccountNumber, _
                    decTaxOnBrokerageFromPAndL, _
                    LineItemType.Debit)

                objNewTransaction.LineItems.Add(objExpenseLineItem)
            End If
        Else
            ' No tax is specified so we will assume that if the value is not zero, all the tax is to go to capital cost
            If Me.cbxTaxAmountOnBrokerage.DecimalValue <> 0 Then
                decTaxOnBrokerageFromCapital = Me.cbxTaxAmountOnBrokerage.DecimalValue
            End If
        End If

        decTotalCost += decTaxOnBrokerageFromCapital
        decTotalCost += decTaxOnBrokerageFromPAndL

        ' The figure comes from the profit box, which UpdateProfitAndLossAmount fills but the user
        ' can overwrite. A zero value adds no income line.
        Dim decProfitOrLoss As Decimal = Me.cbxProfitOrLoss.DecimalValue
        If decProfitOrLoss <> 0 Then
            Dim objProfitOrLossOnSale As New LineItem( _
            Me.aclIncomeAccount.AccountNumber, _
            decProfitOrLoss, _
            LineItemType.Credit)

            objNewTransaction.LineItems.Add(objProfitOrLossOnSale)
        End If


        ' ValidateInformation has already required a BankAccount selection, so this cast receives
        ' one. The credit equals every cost component summed above.
        Dim objTotalCostLineItem As New LineItem( _
        DirectCast(Me.cmbBankAccount.SelectedItem, BankAccount).GLAccountNumber, _
        decTotalCost, LineItemType.Credit)

        objNewTransaction.LineItems.Add(objTotalCostLineItem)

        Dim sb As New System.Text.StringBuilder

        ' Process reports success as a Boolean. Either way, the journal's display string is shown,
        ' and the steps below still run.
        If objNewTransaction.Process Then

            MessageBox.Show("The following transaction has been processed as part of this event: " & vbCrLf & vbCrLf & _
                            objNewTransaction.FullDisplayString, _
                            "Processed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("The accounting entries for this event could not be created." & vbCrLf & vbCrLf & _
                             objNewTransaction.FullDisplayString, _
                            "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

        ' Add the asset purchase into the register of assets for this entity
        Dim objClosureEvent As New ShortPositionClosing
        ' Stores the raw form inputs, including the tax amounts and tax IDs, so that
        ' LoadShortPositionClosure can later redisplay exactly what was entered. TransactionID
        ' ties the record to the journal built above.
        With objClosureEvent
            .AssetID = Me.ReferenceAssetID
            .BankAccountID = DirectCast(cmbBankAccount.SelectedItem, BankAccount).ID
            .Brokerage = Me.cbxBrokerage.DecimalValue
            .CapitalisedCost = Me.cbxCapitalisedCost.DecimalValue
            .CostPerUnit = Me.cbxCostPerUnit.DecimalValue
            .DateOfTransaction = Me.dclDateOfTransaction.DateValue
            .IncomeAccountNumber = Me.aclIncomeAccount.AccountNumber
            .NumberOfUnits = CDec(Me.dtxNumberOfUnits.Text)
            .ProfitOrLossAmount = Me.cbxProfitOrLoss.DecimalValue
            .TaxAmountOnBrokerage = Me.cbxTaxAmountOnBrokerage.DecimalValue
            .TaxAmountOnPurchasePrice = Me.cbxTaxAmountOnPurchasePrice.DecimalValue
            If TypeOf Me.cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
                .TaxIDOnBrokerage = DirectCast(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).ID
            Else
                ' An empty ID marks "no tax", which LoadShortPositionClosure checks for with
                ' Trim.Length.
                .TaxIDOnBrokerage = ""
            End If
            If TypeOf Me.cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
                .TaxIDOnPurchasePrice = DirectCast(Me.cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID
            Else
                .TaxIDOnPurchasePrice = ""
            End If
            .TransactionGenerated = TransactionType.GeneralJournal
            .TransactionID = objNewTransaction.ID
        End With

        objLinkedFinancialStandard.ShortPositionClosingCollection.Add(objClosureEvent)

        ' Adds the closed unit count to the asset's unit figure stored for the closure date. For
        ' example, a figure of −500 with 200 units closed becomes −300.
        objLinkedFinancialStandard.Item(dclDateOfTransaction.DateValue) = objLinkedFinancialStandard.Item(dclDateOfTransaction.DateValue) + CDec(Me.dtxNumberOfUnits.Text)

        ' Persists the asset together with its new closing record and adjusted unit figure.
        GlobalValues.CurrentEntity.AssetCollection.Update(objLinkedFinancialStandard)

        ' Setting DialogResult closes a modal form and tells the caller that a closure was
        ' recorded.
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first one that fails. Each failure shows a
    ''' message, usually moves focus to the offending field, and returns False. A zero cost per unit
    ''' only asks for confirmation, so answering Yes lets the remaining checks run.
    ''' </summary>
    Private Function ValidateInformation() As Boolean
        Dim objAsset As FinancialStandard = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.ReferenceAssetID)

        If objAsset Is Nothing Then

            System.Windows.Forms.MessageBox.Show( _
            "There is no asset linked to this record.", _
            "Error", _
             System.Windows.Forms.MessageBoxButtons.OK, _
             System.Windows.Forms.MessageBoxIcon.Error)

            Return False

            ' Check that a valid date entered
        ElseIf Me.dclDateOfTransaction.DateValue = Date.MinValue Then

            System.Windows.Forms.MessageBox.Show( _
            "Please enter the date of the transaction.", _
            "No date entered", _
             System.Windows.Forms.MessageBoxButtons.OK, _
             System.Windows.Forms.MessageBoxIcon.Error)
            Me.dclDateOfTransaction.vtxDay.Focus()
            Return False

            ' Check that the date of closure is not before the purchase date
        ElseIf Me.dclDateOfTransaction.DateValue < objAsset.PurchaseDate Then

            System.Windows.Forms.MessageBox.Show( _
            "The date you have entered for this closure (" & Utilities.FormatDateAsString(Me.dclDateOfTransaction.DateValue) & ") is before the date that this short position was opened (" & _
            Utilities.FormatDateAsString(objAsset.PurchaseDate) & ")." & vbCrLf & vbCrLf & _
            "Please enter a date that is no earlier than the opening date for this short position.", _
            "Invalid date", _
             System.Windows.Forms.MessageBoxButtons.OK, _
             System.Windows.Forms.MessageBoxIcon.Error)

            Me.dclDateOfTransaction.vtxDay.Focus()
            Return False

            ' Check that date of purchase is not prior to the current financial period
        ElseIf Me.dclDateOfTransaction.DateValue < GlobalValues.CurrentEntity.StartOfPeriod Then

            System.Windows.Forms.MessageBox.Show( _
                "The date you have entered for this closure (" & Utilities.FormatDateAsString(Me.dclDateOfTransaction.DateValue) & ") is before the the start date of the " & _
                "current financial period of this entity (" & Utilities.FormatDateAsString(GlobalValues.CurrentEntity.StartOfPeriod) & ")." & vbCrLf & vbCrLf & _
                "Short position closure events cannot be recorded for dates before the start date of the current financial period.", _
                "Invalid date", _
                System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Error)

            Me.dclDateOfTransaction.vtxDay.Focus()
            Return False

            ' Check that date of purchase is not after the current financial period
        ElseIf Me.dclDateOfTransaction.DateValue > GlobalValues.CurrentEntity.EndOfPeriod Then

            System.Windows.Forms.MessageBox.Show( _
                "The date you have entered for this closure (" & Utilities.FormatDateAsString(Me.dclDateOfTransaction.DateValue) & ") is after the end date of the " & _
                "current financial period of this entity (" & Utilities.FormatDateAsString(GlobalValues.CurrentEntity.EndOfPeriod) & ")." & vbCrLf & vbCrLf & _
                "Short position closure events cannot be recorded for dates after the end date of the current financial period.", _
                "Invalid date", _
                System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Error)

            Me.dclDateOfTransaction.vtxDay.Focus()
            Return False

        ElseIf CDec(dtxNumberOfUnits.Text) = 0 Then

            System.Windows.Forms.MessageBox.Show( _
            "Please enter the number of units to close from this short position.", _
            "Zero units entered", _
             System.Windows.Forms.MessageBoxButtons.OK, _
             System.Windows.Forms.MessageBoxIcon.Error)
            Me.dtxNumberOfUnits.Focus()
            Return False

        ElseIf CDec(dtxNumberOfUnits.Text) < 0 Then

            System.Windows.Forms.MessageBox.Show( _
            "You may not close a negative number of units from a short position.", _
            "Negative number of units entered", _
             System.Windows.Forms.MessageBoxButtons.OK, _
             System.Windows.Forms.MessageBoxIcon.Error)

            Me.dtxNumberOfUnits.Focus()
            Return False

        ElseIf CDec(dtxNumberOfUnits.Text) > Math.Abs(Me.NumberOfUnitsOutstanding) Then

            System.Windows.Forms.MessageBox.Show( _
            "The number of units in the closure record may not exceed the number of units outstanding.", _
            "Too many units", _
             System.Windows.Forms.MessageBoxButtons.OK, _
             System.Windows.Forms.MessageBoxIcon.Error)
            Me.dtxNumberOfUnits.Focus()
            Return False

        ElseIf Me.cbxCostPerUnit.DecimalValue = 0 Then

            If Windows.Forms.MessageBox.Show( _
            "You have entered a zero cost per unit." & vbCrLf & vbCrLf & _
            "Are you sure you would like to continue with zero cost per unit?", _
            "Zero cost per unit entered", _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then

                Me.cbxCostPerUnit.Focus()
                Return False
            End If

        End If

        ' The income account is required only while its control is enabled. A Nothing value and a
        ' blank string are both rejected.
        If Me.aclIncomeAccount.Enabled = True AndAlso ( _
        Me.aclIncomeAccount.AccountNumber Is Nothing = True OrElse _
        Me.aclIncomeAccount.AccountNumber.Trim.Length = 0) Then

            Windows.Forms.MessageBox.Show( _
            "Please select an income account to use to record the profit made from opening and closing this short position.", _
            "No account selected", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)

            Return False

        ElseIf TypeOf Me.cmbBankAccount.SelectedItem Is BankAccount = False Then

            Windows.Forms.MessageBox.Show( _
            "Please select a bank account to use to record this transaction.", _
            "No bank account selected", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)

            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Changing the unit count recomputes the purchase tax, which in turn refreshes the capitalised
    ''' cost and the profit.
    ''' </summary>
    Private Sub dtxNumberOfUnits_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxNumberOfUnits.TextChanged
        Me.UpdateTaxAmountOnPurchase()
    End Sub

    ''' <summary>
    ''' Capitalised cost is price times units plus brokerage, plus only the part of each tax that
    ''' cannot be credited. For example, 100 units at 5.00 is 500.00. Purchase tax of 50.00 with 100
    ''' percent credit adds 0. Brokerage of 20.00 plus an untaxed brokerage tax of 2.00 brings the
    ''' total to 522.00.
    ''' </summary>
    Private Sub UpdateCapitalisedCost()
        Dim decCostBaseOfUnits As Decimal = Me.cbxCostPerUnit.DecimalValue * CDec(Me.dtxNumberOfUnits.Text)
        Dim decNetTaxOnPurchasePrice As Decimal = 0

        If TypeOf Me.cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            decNetTaxOnPurchasePrice = Math.Round(Me.cbxTaxAmountOnPurchasePrice.DecimalValue * (1 - (DirectCast(Me.cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax).InputCreditPercent / 100)), 2)
        Else
            If Me.cbxTaxAmountOnPurchasePrice.DecimalValue <> 0 Then
                decNetTaxOnPurchasePrice = Me.cbxTaxAmountOnPurchasePrice.DecimalValue
            End If
        End If

        Dim decBrokerage As Decimal = Me.cbxBrokerage.DecimalValue
        Dim decNetTaxOnBrokerage As Decimal = 0

        If TypeOf Me.cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            decNetTaxOnBrokerage = Math.Round(Me.cbxTaxAmountOnBrokerage.DecimalValue * (1 - (DirectCast(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).InputCreditPercent / 100)), 2)
        Else
            If Me.cbxTaxAmountOnBrokerage.DecimalValue <> 0 Then
                decNetTaxOnBrokerage = Me.cbxTaxAmountOnBrokerage.DecimalValue
            End If
        End If

        Dim decCapitalisedCost As Decimal = decCostBaseOfUnits + decNetTaxOnPurchasePrice + decBrokerage + decNetTaxOnBrokerage
        Me.cbxCapitalisedCost.DecimalValue = decCapitalisedCost

        Me.UpdateProfitAndLossAmount()
    End Sub

    ''' <summary>
    ''' Does nothing until a date has been entered. Profit is the asset's cost base times units
    ''' minus the capitalised cost. For example, 12.00 × 100 − 522.00 gives 678.00.
    ''' </summary>
    Private Sub UpdateProfitAndLossAmount()
        If Me.dclDateOfTransaction.DateValue <> Date.MinValue Then

            Dim decNumberOfUnits As Decimal = CDec(dtxNumberOfUnits.Text)
            Dim decCapitalizedCost As Decimal = Me.cbxCapitalisedCost.DecimalValue
            Dim decRevenueFromSale As Decimal
            Dim decProfitAndLoss As Decimal

            Dim objAsset As FinancialStandard = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(Me.ReferenceAssetID)

            decRevenueFromSale = (objAsset.CostBasePerUnit * decNumberOfUnits)
            decProfitAndLoss = decRevenueFromSale - decCapitalizedCost

            Me.cbxProfitOrLoss.DecimalValue = decProfitAndLoss


        End If

    End Sub

    ''' <summary>
    ''' Computes the tax as units × price × Percentage / 100 without rounding. For example, 100 ×
    ''' 5.00 × 10 / 100 = 50.00. The amount is reset to 0 when no tax, no price or no units are
    ''' given, and capitalised cost is always refreshed afterwards.
    ''' </summary>
    Public Sub UpdateTaxAmountOnPurchase()
        If TypeOf Me.cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax AndAlso Me.cbxCostPerUnit.DecimalValue <> 0 AndAlso CDec(Me.dtxNumberOfUnits.Text) <> 0 Then

            Dim decPurchasePricePerUnit As Decimal = Me.cbxCostPerUnit.DecimalValue
            Dim decNumberOfUnits As Decimal = CDec(Me.dtxNumberOfUnits.Text)

            Dim decTaxAmount As Decimal = decNumberOfUnits * decPurchasePricePerUnit * (DirectCast(Me.cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax).Percentage / 100)
            Me.cbxTaxAmountOnPurchasePrice.DecimalValue = decTaxAmount
        Else
            Me.cbxTaxAmountOnPurchasePrice.DecimalValue = 0
        End If
        Me.UpdateCapitalisedCost()
    End Sub

    Private Sub cbxCostPerUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCostPerUnit.TextChanged
        Me.UpdateTaxAmountOnPurchase()
    End Sub

    Private Sub cmbTaxOnPurchasePrice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxOnPurchasePrice.SelectedIndexChanged
        Me.UpdateTaxAmountOnPurchase()
    End Sub

    ''' <summary>
    ''' Brokerage tax is brokerage × Percentage / 100. For example, 20.00 at 10 percent gives 2.00.
    ''' It is reset to 0 when no tax is chosen or the brokerage is zero.
    ''' </summary>
    Public Sub UpdateTaxAmountOnBrokerage()
        If TypeOf Me.cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax AndAlso Me.cbxBrokerage.DecimalValue <> 0 Then
            Dim decBrokerageAmount As Decimal = Me.cbxBrokerage.DecimalValue
            Dim decTaxAmount As Decimal = decBrokerageAmount * (DirectCast(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).Percentage / 100)
            Me.cbxTaxAmountOnBrokerage.DecimalValue = decTaxAmount
        Else
            Me.cbxTaxAmountOnBrokerage.DecimalValue = 0
        End If
        Me.UpdateCapitalisedCost()
    End Sub

    Private Sub cbxBrokerage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxBrokerage.TextChanged
        Me.UpdateTaxAmountOnBrokerage()
    End Sub

    Private Sub cmbTaxOnBrokerage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxOnBrokerage.SelectedIndexChanged
        Me.UpdateTaxAmountOnBrokerage()
    End Sub

    ''' <summary>
    ''' A tax amount typed by hand is kept, and only the capitalised cost and profit are
    ''' recalculated from it.
    ''' </summary>
    Private Sub cbxTaxAmountOnPurchasePrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxTaxAmountOnPurchasePrice.TextChanged
        Me.UpdateCapitalisedCost()
    End Sub

    Private Sub cbxTaxAmountOnBrokerage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxTaxAmountOnBrokerage.TextChanged
        Me.UpdateCapitalisedCost()
    End Sub

    ''' <summary>
    ''' Reverse acts only on a closure passed in through the constructor, and the user must confirm
    ''' first. The form then closes with OK.
    ''' </summary>
    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click
        If objPreloadClosureEvent IsNot Nothing Then
            If System.Windows.Forms.MessageBox.Show("Are you sure you wish to reverse this event?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                objPreloadClosureEvent.Reverse()
                Me.DialogResult = DialogResult.OK
            End If
        Else
            MessageBox.Show("There is no event to reverse", "No event loaded", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
