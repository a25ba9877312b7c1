Option Explicit On
Option Strict On

Imports Utilities
Imports GlobalValues

''' <summary>
''' Screen for completing dividend or distribution records saved with DetailsLater set. Each ticked
''' record gets its share of the entered component and tax credit lines, is updated in place, has
''' its original transaction reversed, and gets an adjusting cash receipt.
''' </summary>
Public Class FrmCompleteDetails

    'AttachmentsControl is required to supply with sender and saving argument
    'to it own saving method.
    Private objLinkedAttachmentControl As AttachmentsControl

    Public Sub SetLinkedAttachmentControl(ByVal argControl As AttachmentsControl)
        objLinkedAttachmentControl = argControl
    End Sub

    ''' <summary>
    ''' The Date property's value. The replacing Dividend records and the adjusting transactions
    ''' take the original record's date.
    ''' </summary>
    Private dteTransactionDate As Date
    Private strCardID As String
    Private strBankAccountID As String
    Private strAssetAccountNumber As String
    Private dvdType As DividendDistributionType
    Private strDefaultAssetClassNumber As String
    Private strDefaultAssetID As String
    Private strMemo As String

    Private BlnIsReinvestMent As Boolean

    ''' <summary>
    ''' Sets or returns whether this record represents a reinvestment
    ''' </summary>
    Public Property IsReinvestment() As Boolean
        Get
            Return BlnIsReinvestMent
        End Get
        Set(ByVal Value As Boolean)
            BlnIsReinvestMent = Value
        End Set
    End Property

    ''' <summary>
    ''' The cash card into which the dividend was paid.
    ''' </summary>
    Public Property CardID() As String
        Get
            Return strCardID
        End Get
        Set(ByVal Value As String)
            strCardID = Value
        End Set
    End Property

    Public Property BankAccountID() As String
        Get
            Return strBankAccountID
        End Get
        Set(ByVal Value As String)
            strBankAccountID = Value
        End Set
    End Property

    Public Property AssetAccountNumber() As String
        Get
            Return strAssetAccountNumber
        End Get
        Set(ByVal Value As String)
            strAssetAccountNumber = Value
        End Set
    End Property

    Public Property DefaultAssetClassNumber() As String
        Get
            Return strDefaultAssetClassNumber
        End Get
        Set(ByVal value As String)
            strDefaultAssetClassNumber = value
        End Set
    End Property

    Public Property DefaultAssetID() As String
        Get
            Return strDefaultAssetID
        End Get
        Set(ByVal value As String)
            strDefaultAssetID = value
        End Set
    End Property

    Public Property Memo() As String
        Get
            Return strMemo
        End Get
        Set(ByVal Value As String)
            strMemo = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this also relabels the form, so set it before the asset is chosen; dvdType is what
    ''' cmbAsset_SelectedIndexChanged filters pending records by.
    ''' </summary>
    Public Property DividendDistribution() As DividendDistributionType
        Get
            Return dvdType
        End Get
        Set(ByVal value As DividendDistributionType)
            dvdType = value
            Select Case value
                Case DividendDistributionType.Dividend
                    Me.Text = "Dividend"
                    lblHeading.Text = "Dividend Components"
                    lblTopHeading.Text = "Provide Dividend Details"
                    lblPrompt.Text = "Select dividends to include:"
                Case DividendDistributionType.Distribution
                    Me.Text = "Distribution"
                    lblHeading.Text = "Distribution Components"
                    lblTopHeading.Text = "Provide Distribution Details"
                    lblPrompt.Text = "Select distributions to include:"
            End Select
        End Set
    End Property

    Public Property [Date]() As Date
        Get
            Return dteTransactionDate
        End Get
        Set(ByVal Value As Date)
            dteTransactionDate = Value
        End Set
    End Property

#Region "Dividend History"

    ''' <summary>
    ''' Initializes the form
    ''' </summary>
    Private Sub FrmCompleteDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Use the correct context sensitive help
        If Me.DividendDistribution = DividendDistributionType.Distribution Then
            CascadeHelp(Me, "PastDistributions.htm")
        Else
            CascadeHelp(Me, "PastDividends.htm")
        End If

        'Set up asset classes
        cmbAssetClass.Items.Clear()
        cmbAssetClass.Items.Add("-- Select --")

        ' The collection is copied before sorting so its own order is untouched; only financial,
        ' defined classes are offered, after the placeholder at index 0.
        Dim ObjAssetClasses As New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        ObjAssetClasses.Sort()
        For Each ObjAssetClass As AssetClass In ObjAssetClasses
            If ObjAssetClass.IsFinancial AndAlso Not ObjAssetClass.Undefined Then
                cmbAssetClass.Items.Add(ObjAssetClass)
            End If
        Next
        ' Raises cmbAssetClass_SelectedIndexChanged, which clears and refills cmbAsset.
        cmbAssetClass.SelectedIndex = 0

        'Initialize assets
        cmbAsset.Items.Add("-- Select --")
        cmbAsset.SelectedIndex = 0

        'Set up default line combo boxes
        For i As Integer = 1 To 4
            ' Four blank component and tax credit lines are the starting layout; LoadDefaultLines
            ' and LoadDividendDistribution clear them.
            AddComponentLine()
            AddRebateLine()
        Next

        If Me.DefaultAssetClassNumber IsNot Nothing AndAlso _
          DefaultAssetClassNumber.Trim.Length > 0 Then

            'Set up the values to show for dividend details
            Dim ObjDefaultAssetClass As AssetClass = CurrentEntity.AssetClassCollection.GetByTypeNumber(DefaultAssetClassNumber)

            If ObjDefaultAssetClass IsNot Nothing Then
                ' The class must be chosen before the asset, because its SelectedIndexChanged
                ' rebuilds the asset list that the asset code is looked up in below.
                cmbAssetClass.SelectedItem = CurrentEntity.AssetClassCollection.GetByTypeNumber(DefaultAssetClassNumber)
            End If

        End If

        If DefaultAssetID IsNot Nothing AndAlso DefaultAssetID.Trim.Length > 0 Then
            'Set up the values to show for dividend details
            Dim ObjDefaultAsset As FinancialBase = CType(CurrentEntity.AssetCollection.GetObjectById(DefaultAssetID), FinancialBase)
            If ObjDefaultAsset IsNot Nothing Then
                ' Selecting by code raises cmbAsset_SelectedIndexChanged, which lists this asset's
                ' pending records and ticks them all.
                cmbAsset.SelectedItem = ObjDefaultAsset.Code
            End If
        End If
    End Sub

    ''' <summary>
    ''' Used to load a screen with a pre-populated dividend.
    ''' </summary>
    ''' <param name="argDividend">The dividend to show</param>
    Public Sub LoadDividendDistribution(ByVal argDividend As Dividend)

        ' Set the type first so the labels match and the pending list below is filtered by this
        ' record's type.
        DividendDistribution = argDividend.DividendDistributionType

        'Set up the values to show for dividend details
        cmbAssetClass.SelectedItem = CurrentEntity.AssetClassCollection.GetByTypeNumber(argDividend.AssetClassNumber)
        ' Must follow the class selection; selecting the asset rebuilds and ticks the pending
        ' list.
        cmbAsset.SelectedItem = argDividend.AssetCode

        ' The blank default rows are discarded and rebuilt from the record's own lines.
        pnlDistributionComponents.Controls.Clear()
        pnlTaxCredits.Controls.Clear()

        Dim ObjComponent As ComponentLine
        For Each ObjComponent In argDividend.ComponentLines

            Dim ctlComponentLine = New ComponentLineControl()

            With ctlComponentLine
                .NameText() = ObjComponent.Name
                .TaxDeferred() = ObjComponent.TaxDeferred
                .aclIncome.SetInitialAccount(ObjComponent.IncomeAccountNumber)
                .Amount = ObjComponent.Amount
            End With

            ' Uses the count before the add, so row n sits at y = n * 24; these rows get no
            ' alternate shading.
            ctlComponentLine.Location =
            New Drawing.Point(0, pnlDistributionComponents.Controls.Count * 24)

            ' Later edits on the line refresh the totals through this handler.
            AddHandler ctlComponentLine.Updated, AddressOf ComponentTotalUpdater
            pnlDistributionComponents.Controls.Add(ctlComponentLine)

        Next

        Dim ObjRebateLine As TaxCreditLine
        For Each ObjRebateLine In argDividend.TaxCreditLines

            Dim ctlTaxCreditLine As New TaxCreditLineControl()

            With ctlTaxCreditLine
                .NameText() = ObjRebateLine.Name
                .aclLiability.SetInitialAccount(ObjRebateLine.LiabilityAccountNumber)
                .aclIncome.SetInitialAccount(ObjRebateLine.IncomeAccountNumber)
                .Amount = ObjRebateLine.Amount
            End With

            ctlTaxCreditLine.Location =
            New Drawing.Point(0, pnlTaxCredits.Controls.Count * 24)

            AddHandler ctlTaxCreditLine.Updated, AddressOf RebateLineUpdater
            pnlTaxCredits.Controls.Add(ctlTaxCreditLine)

        Next

        'Bug #2411: This shouldn't be necessary...
        ComponentTotalUpdater()
        RebateLineUpdater()

    End Sub

    ''' <summary>
    ''' Used to add a single new component line
    ''' </summary>
    Private Sub AddComponentLine(Optional ByVal argName As String = "", Optional ByVal argIncomeAccountNumber As String = "", Optional ByVal argTaxDeferred As Boolean = False)
        Dim ctlComponentLine As New ComponentLineControl()

        With ctlComponentLine
            ' Count is taken before the add, so the third line lands at y = 2 * 25 = 50.
            ctlComponentLine.Location = New System.Drawing.Point(0, pnlDistributionComponents.Controls.Count * 25)
            .txtName.Text = argName
            .aclIncome.SetInitialAccount(argIncomeAccountNumber)
            .chkTaxDeferred.Checked = argTaxDeferred
        End With

        'Shade every second line so the user can differentiate easiler between lines
        If (pnlDistributionComponents.Controls.Count Mod 2) = 0 Then
            ' With the count taken before the add, rows 0, 2, 4 and so on are shaded.
            ctlComponentLine.BackColor = Drawing.SystemColors.ControlLight
        End If

        AddHandler ctlComponentLine.Updated, AddressOf ComponentTotalUpdater
        pnlDistributionComponents.Controls.Add(ctlComponentLine)
    End Sub

    ''' <summary>
    ''' Used to add a single new tax credit line
    ''' </summary>
    Private Sub AddRebateLine(Optional ByVal argName As String = "", _
      Optional ByVal argLiabilityAccountNumber As String = "", Optional ByVal argIncomeAccountNumber As String = "")
        Dim ctlTaxCreditLine As New TaxCreditLineControl()

        With ctlTaxCreditLine
            ctlTaxCreditLine.Location = New System.Drawing.Point(0, pnlTaxCredits.Controls.Count * 25)
            .txtName.Text = argName
            .aclLiability.SetInitialAccount(argLiabilityAccountNumber)
            .aclIncome.SetInitialAccount(argIncomeAccountNumber)
        End With

        'Shade every second line so the user can differentiate easiler between lines
        If (pnlTaxCredits.Controls.Count Mod 2) = 0 Then
            ctlTaxCreditLine.BackColor = Drawing.SystemColors.ControlLight
        End If

        AddHandler ctlTaxCreditLine.Updated, AddressOf RebateLineUpdater
        pnlTaxCredits.Controls.Add(ctlTaxCreditLine)
    End Sub

    ''' <summary>
    ''' Update the total Components received.
    ''' </summary>
    Private Sub ComponentTotalUpdater()
        ' Lines whose ComponentLine is Nothing are left out of the total. Writing
        ' cbxTotalCashReceived raises its TextChanged, which IncomeChanged handles.
        Dim TotalComponents As Decimal

        For Each ctlComponentLine As ComponentLineControl In pnlDistributionComponents.Controls
            If ctlComponentLine.ComponentLine IsNot Nothing Then
                TotalComponents += ctlComponentLine.Amount
            End If
        Next

        cbxTotalCashReceived.DecimalValue = TotalComponents

    End Sub

    ''' <summary>
    ''' Same as ComponentTotalUpdater, for tax credit lines; lines whose RebateLine is Nothing are
    ''' skipped.
    ''' </summary>
    Private Sub RebateLineUpdater()
        Dim TotalRebates As Decimal

        For Each ctlTaxCreditLine As TaxCreditLineControl In pnlTaxCredits.Controls
            If ctlTaxCreditLine.RebateLine IsNot Nothing Then
                TotalRebates += ctlTaxCreditLine.Amount
            End If
        Next

        cbxTotalRebates.DecimalValue = TotalRebates

    End Sub

    ''' <summary>
    ''' Shows the Imputation Credit Calculator form.
    ''' </summary>
    Private Sub lnkShowCalculator_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkShowCalculator.LinkClicked

        ' Modal; the calculator's result is not read back into this screen.
        Dim FrmICC As New FrmImputationCreditCalc()

        FrmICC.ShowDialog()

    End Sub

    ''' <summary>
    ''' Updates the received dividend.
    ''' </summary>
    Private Sub IncomeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTotalRebates.TextChanged, cbxTotalCashReceived.TextChanged

        ' Total income is cash plus credits, e.g. 70.00 cash and 30.00 credits give 100.00.
        Dim TotalCashReceived As Decimal = cbxTotalCashReceived.DecimalValue
        Dim TotalRebates As Decimal = cbxTotalRebates.DecimalValue

        Dim TotalIncome As Decimal = TotalCashReceived + TotalRebates

        cbxTotalIncome.DecimalValue = TotalIncome

    End Sub

    ''' <summary>
    ''' Makes an adjusting entry and removes details needed tag from existing entry.
    ''' </summary>
    Private Sub MakeAdjustments()
        'Check whether any dividends have been ticked
        Dim TotalCompleteAmount As Decimal = 0
        ' Relies on btnProcess having checked that a class, an asset and at least one ticked
        ' record exist.
        For Each ObjDividend As Dividend In chlItemsToInclude.Items
            If chlItemsToInclude.CheckedItems.Contains(ObjDividend) Then
                'This dividend has been ticked, add it to the total complete amount
                'which will give us the total amount to attribute with the 
                'component and rebate lines
                TotalCompleteAmount += ObjDividend.DetailsLaterAmount
            End If
        Next

        'This variable is needed to take note of the total percentage
        'which has been allocated thus far. This will ensure that we do
        'not allocate more than 100% of the dividend to the complete 
        'dividend transaction. It is necessary because of possible rounding
        'errors.

        'This collection of dividends is required to solve options faced
        'when the dividend is entirely allocated and we do not need anymore
        'dividends.
        Dim dividendCompleteList As New Hashtable

        ' Fractions are in the range 0 to 1, not percent.
        Dim percentageAllocated As Decimal = 0

        For Each ObjDividend As Dividend In chlItemsToInclude.Items
            If Not chlItemsToInclude.CheckedItems.Contains(ObjDividend) Then
                'This dividend has not been ticked, skip over to the 
                'next one
                Continue For
            End If

            'Work out the share of the total amount which belongs
            'to this dividend.
            Dim percentage As Decimal = _
              ObjDividend.DetailsLaterAmount / TotalCompleteAmount

            ' The last ticked record takes whatever share is left, so the shares sum to exactly 1.
            ' With three ticked records of 100.00 each, the first two get
            ' 0.3333333333333333333333333333 and the last gets 0.3333333333333333333333333334.
            If chlItemsToInclude.CheckedItems( _
              chlItemsToInclude.CheckedItems.Count - 1).Equals(ObjDividend) Then
                'This is the last dividend in the list, make sure 
                'that we do not allocate more than what is required
                'to make full allocation. 
                percentage = Decimal.One - percentageAllocated
            End If

            ' If every ticked record has a zero amount, the total is zero and the division above
            ' throws DivideByZeroException.
            percentageAllocated += percentage 'Bug #2310

            Dim assetCode As String

            assetCode = CStr(cmbAsset.SelectedItem)

            Dim selectedAssetClass As AssetClass
            selectedAssetClass = CType(cmbAssetClass.SelectedItem, AssetClass)

            Dim assetBlock As FinancialBlock

            ' The block is looked up at this record's date; its asset IDs go onto the new record
            ' and into GetLineItems.
            assetBlock = FinancialAssetHelper.FinancialBlock(selectedAssetClass.Number, assetCode, ObjDividend.Date, Nothing)

            ' A fresh record replaces the original; it keeps the original's asset account number
            ' so the adjusting debit and credits land on the same holding account.
            Dim replacingDividend As New Dividend(ObjDividend.Date, dvdType, _
              selectedAssetClass.Number, assetCode, _
              IsReinvestment, False, 0, "", ObjDividend.AssetAccountNumber)

            'Add asset IDs
            For Each blockAsset As Asset In assetBlock.Assets
                replacingDividend.AssetIDs.Add(blockAsset.ID)
            Next

            For Each ObjComponentLineControl As ComponentLineControl In pnlDistributionComponents.Controls

                ' Each line amount is scaled by this record's share and rounded to cents with
                ' Decimal.Round's default banker's rounding, e.g. 0.125 becomes 0.12. Scaled lines
                ' may therefore sum a cent away from the share, e.g. 1000.00 split three ways
                ' gives 333.33 three times.
                Dim ObjComponentLine As ComponentLine = ObjComponentLineControl.ComponentLine

                If ObjComponentLine Is Nothing Then
                    Continue For
                End If

                'Allocate the relevant amount in accordance with the percentage worked out earlier
                'Rounding to 2 decimal places.
                ObjComponentLine.Amount = Decimal.Round(ObjComponentLine.Amount * percentage, 2)

                replacingDividend.ComponentLines.Add(ObjComponentLine)

            Next

            For Each ObjTaxCreditLineControl As TaxCreditLineControl In pnlTaxCredits.Controls

                Dim ObjTaxCreditLine As TaxCreditLine = ObjTaxCreditLineControl.RebateLine

                If ObjTaxCreditLine Is Nothing Then
                    Continue For
                End If

                'Allocate the relevant amount in accordance with the percentage worked out earlier
                'Rounding to 2 decimal places.
                ObjTaxCreditLine.Amount = Decimal.Round(ObjTaxCreditLine.Amount * percentage, 2)

                replacingDividend.TaxCreditLines.Add(ObjTaxCreditLine)

            Next

            'Set detailsLater to false and the amount to 0 because this record
            'is now complete
            replacingDividend.DetailsLater = False
            replacingDividend.DetailsLaterAmount = 0

            'Use the identity of the dividend recorded to pre populate
            'details for the dividend which has just been completed.
            replacingDividend.IdNo = ObjDividend.IdNo
            replacingDividend.Prefix = ObjDividend.Prefix

            ' Update matches on the IdNo and Prefix copied from the original. A failed update is
            ' reported and this record is skipped, so no reversal or adjusting entry is made for it.
            If GlobalValues.CurrentEntity.DividendCollection.Update(replacingDividend) Then
                MessageBox.Show(DividendDistribution.ToString & " " & _
                                replacingDividend.ID & " has been updated.",
                                "Update successful.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Update of " & DividendDistribution.ToString & " " & _
                                replacingDividend.ID & " has failed." & ControlChars.NewLine & _
                                ControlChars.NewLine & "Please check the details of this dividend and try again.", _
                                "Update failed.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Continue For
            End If

            'Reverse the existing dividend transaction in question. There should thereafter be only 2 amounts shown
            'on the bank account one reversing the entire amount of the original entry and one the amount of the
            'new dividend amount. As usual the asset account should show the dividend received instead of the 
            'dividend receivable. 

            Dim account As BankAccount
            account = CType(CurrentEntity.BankAccountCollection.GetObjectById(BankAccountID), BankAccount)

            Dim adjustingTransaction As New Transaction()
            ' CardID comes from the caller and is not checked here.
            adjustingTransaction.BusinessCardID = strCardID
            adjustingTransaction.DateCreated = Today
            'Bug #2310
            'If this is the last dividend record, then the date considered 
            'above is identical to 
            'the adjusting entry recorded for the dividend. In this instance
            'the entry will not be correctly matched with the amount recorded
            'for dividend receivable because the UpdateDateMarked function
            'uses the transaction's date, which is the current date for the
            'function below. 
            'Therefore, use the Date of this dividend. The entry has been 
            'recorded not long ago (or at the very latest within the current
            'year) and therefore we would pick up the 
            'correct entry matching the dividend receivable if this date
            'is used as a marker.
            adjustingTransaction.DateMarked = ObjDividend.Date
            ' The tag ties the adjusting entry to the replacing record's ID; the same ID is used
            ' just below to find the original transaction.
            adjustingTransaction.DividendTagID = replacingDividend.ID

            adjustingTransaction.Memo = Memo

            If DividendDistribution = DividendDistributionType.Dividend AndAlso _
              Not (adjustingTransaction.Memo IsNot Nothing AndAlso _
              adjustingTransaction.Memo.IndexOf("(automatic memo:") <> -1) Then
                ' In VB, concatenating onto a Memo of Nothing yields just the appended text.
                adjustingTransaction.Memo += " (automatic memo: dividend details entered for " & _
                  ObjDividend.AssetCode & " on " & _
                  adjustingTransaction.DateMarked.ToString("d", CurrentEntity.CultureInfo) & ")"
            ElseIf DividendDistribution <> DividendDistributionType.Dividend Then
                adjustingTransaction.Memo += " (automatic memo: distribution details entered for " & _
                  ObjDividend.AssetCode & " on " & _
                  adjustingTransaction.DateMarked.ToString("d", CurrentEntity.CultureInfo) & ")"
            End If

            ' Stores the enum name, "Dividend" or "Distribution".
            adjustingTransaction.PaymentReceiptJournalType = DividendDistribution.ToString
            adjustingTransaction.Type = TransactionType.CashReceipt

            Dim objLinkedTransaction As Transaction
            ' Every transaction is scanned and the last one carrying this tag is the one reversed.
            For Each objTempTransact As Transaction In CurrentEntity.TransactionCollection.Items
                If objTempTransact.DividendTagID = replacingDividend.ID Then
                    objLinkedTransaction = objTempTransact
                End If
            Next

            If objLinkedTransaction Is Nothing Then
                MessageBox.Show("The transaction used to record " & DividendDistribution.ToString & " " & _
                                replacingDividend.ID & " could not be found." & ControlChars.NewLine & ControlChars.NewLine & _
                                "Please reverse the transaction manually.", "Transaction not found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Reverse returns False on failure; that is only reported and processing carries
                ' on.
                If objLinkedTransaction.Reverse(False) = False Then
                    MessageBox.Show("The transaction used to record " & DividendDistribution.ToString & " " & _
                                    replacingDividend.ID & " could not be reversed." & ControlChars.NewLine & ControlChars.NewLine & _
                                    "Please reverse the transaction manually.", "Transaction not found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("The transaction used to record " & DividendDistribution.ToString & " " & _
                                    replacingDividend.ID & " has been reversed successfully.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            Dim item As LineItem

            ' Debits the holding account with the original record's full DetailsLaterAmount,
            ' unscaled; the credits come from GetLineItems at this record's share.
            item = New LineItem(ObjDividend.AssetAccountNumber, _
              ObjDividend.DetailsLaterAmount, LineItemType.Debit, Nothing, "", "", False, False)

            adjustingTransaction.LineItems.Add(item)

            'Complete the remaining transaction details
            For Each lineItemToAdd As LineItem In GetLineItems( _
              replacingDividend.AssetIDs, adjustingTransaction.DateMarked, _
              ObjDividend.AssetAccountNumber, percentage)
                ' These lines are already scaled and rounded, the last component line taking the
                ' rounding difference, so they sum to the debit above.
                adjustingTransaction.LineItems.Add(lineItemToAdd)
            Next

            ' Success or failure is reported per record and the loop moves on to the next ticked
            ' record either way.
            If adjustingTransaction.Process Then
                MessageBox.Show("The following transaction has been created to remove the partial entry and " & _
                  "record the complete entry: " & ControlChars.NewLine & _
                  ControlChars.NewLine & _
                  ObjDividend.DividendDistributionType.ToString & ": " & _
                  ObjDividend.ToString & "," & ControlChars.NewLine & _
                  "representing " & percentage.ToString("P") & _
                  " of " & cbxTotalToAllocate.Text & ControlChars.NewLine & _
                  ControlChars.NewLine & _
                  adjustingTransaction.ToString() & ControlChars.NewLine & _
                  "The " & ObjDividend.DividendDistributionType.ToString & " record has also been adjusted.", "Entry Processed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("The adjusting transaction could not be processed for: " & ObjDividend.ToString, "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Constructs the line items needed to make the new "complete" 
    ''' transaction.
    ''' </summary>
    Private Function GetLineItems(ByVal argAssetIDs As ArrayList, _
    ByVal argDate As Date, _
    ByVal argHoldingAccountNumber As String, _
    ByVal argPercentage As Decimal) As ArrayList
        'Bug #2310
        Dim totalAllocated As Decimal
        Dim totalToAllocate As Decimal
        ' Builds line items from every component and tax credit control, scaling each amount by
        ' argPercentage and rounding to cents. Component items are built for argDate; tax credit
        ' items come only from the asset IDs.
        Dim lineItems As New ArrayList

        '1. Handle components
        For Each ctlComponent As ComponentLineControl In pnlDistributionComponents.Controls
            For Each ObjLineItem As LineItem In ctlComponent.LineItems(argAssetIDs, argDate)
                totalToAllocate = totalToAllocate + ObjLineItem.Amount
                ObjLineItem.Amount = Decimal.Round( _
                  ObjLineItem.Amount * argPercentage, 2)
                lineItems.Add(ObjLineItem)
                totalAllocated = totalAllocated + ObjLineItem.Amount
            Next
        Next
        'The cents gained or lost by rounding each line go on the last component line, so the
        'component credits add up to this record's share of the total, the debit.
        If lineItems.Count > 0 Then
            CType(lineItems(lineItems.Count - 1), LineItem).Amount += _
              Decimal.Round(totalToAllocate * argPercentage, 2) - totalAllocated
        End If
        '2. Handle tax credits
        For Each ctlTaxCredit As TaxCreditLineControl In pnlTaxCredits.Controls
            Dim tmpLineItems As ArrayList = ctlTaxCredit.LineItems(argAssetIDs)
            ' Tax credit items are added only when at least one component line item has already
            ' been collected.
            If lineItems.Count > 0 Then
                For Each ObjLineItem As LineItem In tmpLineItems
                    'Handle rounding
                    ObjLineItem.Amount = Decimal.Round( _
                      ObjLineItem.Amount * argPercentage, 2)
                    lineItems.Add(ObjLineItem)
                Next
            End If
        Next
        Return lineItems
    End Function

    ''' <summary>
    ''' Processes and completes the details for the dividend records ticked.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ' Index 0 in both combo boxes counts as nothing chosen; the list is dropped down to point
        ' the user at it.
        If cmbAssetClass.SelectedIndex = 0 Then
            'Bug #2447: Tell the user that there is no asset class selected
            MessageBox.Show("Please select an asset class.", "No Asset Class Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAssetClass.DroppedDown = True
        ElseIf cmbAsset.SelectedIndex = 0 Then
            'Bug #2447: Give a message when no asset is selected, 
            'otherwise it's not understandable why the process is not working.
            MessageBox.Show("Please select an asset.", "No Asset Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAsset.DroppedDown = True
        ElseIf chlItemsToInclude.Items.Count = 0 Then
            MessageBox.Show("There are no items listed for completion, no transaction can be processed.", "Empty List", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf chlItemsToInclude.CheckedItems.Count = 0 Then
            'There are items recorded below, but none of them have been ticked.
            MessageBox.Show("None of the items shown in the list have been ticked. " & _
              "Please tick the items for which you would like to provide details and try again.", "No Items Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'At least one dividend has been ticked and a list is available
            'Determine whether the amounts allocated is equal to the amount
            'that is to be allocated which could have been determined by the user.
            Dim amountAllocated As Decimal

            ' Every component line's Amount counts here, including lines whose ComponentLine is
            ' Nothing. The sum must equal the ticked cash total exactly; tax credits come on top of
            ' it, as the adjusting transaction debits their liability accounts, e.g. 500.00
            ' components plus 50.00 credits passes against 500.00.
            For Each ctlComponent As ComponentLineControl In pnlDistributionComponents.Controls
                amountAllocated += ctlComponent.Amount
            Next

            If amountAllocated <> cbxTotalToAllocate.DecimalValue Then
                MessageBox.Show("There is a total of " & _
                  FormatAsLocalCurrency(amountAllocated, 2) & _
                  " allocated on the lines of this screen." & ControlChars.NewLine & _
                  "This amount is different to the total which needs to be allocated according to dividend records, which is " & _
                  FormatAsLocalCurrency(cbxTotalToAllocate.DecimalValue, 2) & ControlChars.NewLine & ControlChars.NewLine & _
                  "Please change the amount allocated on the component and rebate lines of this screen.",
                  "Allocation Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The form closes after MakeAdjustments whatever the outcome; per-record failures are
            ' only shown in message boxes.
            MakeAdjustments()

            'After making the adjustments, close this screen.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Updates the list of available assets
    ''' </summary>
    Private Sub cmbAssetClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAssetClass.SelectedIndexChanged
        'Populates cmbAsset with the assets of the selected asset class.
        cmbAsset.Items.Clear()
        cmbAsset.Items.Add("--Select--")

        ' Index 0 is the placeholder, so no class is selected and the list holds only the
        ' placeholder.
        If cmbAssetClass.SelectedIndex <> 0 Then
            For Each ObjAsset As Asset In CurrentEntity.AssetCollection.Items
                If ObjAsset.AssetClassNumber.Equals( _
                  CType(cmbAssetClass.SelectedItem, AssetClass).Number) Then

                    ' Every asset in the chosen class is cast to FinancialStandard; CType throws
                    ' InvalidCastException for one that is not.
                    Dim financialAsset As FinancialStandard = _
                      CType(ObjAsset, FinancialStandard)

                    ' Several assets may share a code; each code is listed once, and
                    ' MakeAdjustments collects all assets for the code through
                    ' FinancialAssetHelper.
                    If Not cmbAsset.Items.Contains(financialAsset.Code) Then
                        cmbAsset.Items.Add(financialAsset.Code)
                    End If
                End If
            Next
        End If

        ' Raises cmbAsset_SelectedIndexChanged, which rebuilds the pending list for the
        ' placeholder selection.
        cmbAsset.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Exits from the current screen
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a new component line for the user to enter 
    ''' into how he/she wants to allocate the dividends.
    ''' </summary>
    Private Sub lnkAddMoreComponents_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMoreComponents.LinkClicked
        AddComponentLine()
    End Sub

    ''' <summary>
    ''' Adds a new tax credit line for the user to enter 
    ''' into how he/she wants to specify the applicable tax credits.
    ''' </summary>
    Private Sub lnkAddMoreTaxCreditLines_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMoreTaxCreditLines.LinkClicked
        AddRebateLine()
    End Sub

    ''' <summary>
    ''' Loads default lines in accordance with the template setup in Options.
    ''' </summary>
    Private Sub lnkDefaults_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDefaults.LinkClicked
        ' The capital gain defaults need a real AssetClass, so the placeholder is rejected before
        ' anything is cleared.
        If cmbAssetClass.SelectedIndex = 0 Then
            'Bug #2447: Tell the user that there is no asset class selected
            MessageBox.Show("Please select an asset class.", "No Asset Class Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAssetClass.DroppedDown = True
        ElseIf cmbAsset.SelectedIndex = 0 Then
            'Bug #2447: Give a message when no asset is selected, 
            'otherwise it's not understandable why the process is not working.
            MessageBox.Show("Please select an asset.", "No Asset Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAsset.DroppedDown = True
        ElseIf MessageBox.Show("Loading defaults will clear the fields and values" & _
          " you have already entered." & ControlChars.NewLine & ControlChars.NewLine & _
          "Would you like to proceed with loading defaults?", "Are you sure?", _
          MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            'Load the defaults if the user is sure that he/she would like 
            'to lose entered details.
            LoadDefaultLines()
        End If
    End Sub
    ''' <summary>
    ''' Loads default lines
    ''' </summary>
    ''' <remarks>
    ''' Bug #2317
    ''' Add in the logic to load defaults here.
    ''' </remarks>
    Private Sub LoadDefaultLines()
        'Clear existing fields and totals and recalculate them
        'after this operation is complete
        Me.pnlDistributionComponents.Controls.Clear()
        ' Entered lines are discarded; the user confirmed this in lnkDefaults_LinkClicked.
        Me.pnlTaxCredits.Controls.Clear()

        Select Case DividendDistribution
            Case DividendDistributionType.Dividend

                ' Reinvestments take their gross income account from a different account reference
                ' than cash receipts; the credit accounts are the same.
                If Not IsReinvestment Then
                    Dim grossDividendReceived As String = _
                        CStr(CurrentEntity.AccountReferences("DVR-REC"))
                    Dim imputationCredit As String = _
                        CStr(CurrentEntity.AccountReferences("IMPCRED"))
                    Dim withholdingTaxPaid As String = _
                        CStr(CurrentEntity.AccountReferences("WTAXPAID"))

                    Me.AddComponentLine("Dividend Received", grossDividendReceived)
                    ' Each tax credit line reduces its own liability account and uses the gross
                    ' income account as its income account.
                    Me.AddRebateLine("Imputation Credit", imputationCredit, grossDividendReceived)
                    Me.AddRebateLine("Withholding Tax Paid", withholdingTaxPaid, grossDividendReceived)
                Else
                    Dim grossDividendReinvested As String = _
                        CStr(CurrentEntity.AccountReferences("DVR-RIN"))
                    Dim imputationCredit As String = _
                        CStr(CurrentEntity.AccountReferences("IMPCRED"))
                    Dim withholdingTaxPaid As String = _
                        CStr(CurrentEntity.AccountReferences("WTAXPAID"))
                    Me.AddComponentLine("Dividend Reinvested", grossDividendReinvested)
                    Me.AddRebateLine("Imputation Credit", imputationCredit, grossDividendReinvested)
                    Me.AddRebateLine("Withholding Tax Paid", withholdingTaxPaid, grossDividendReinvested)
                End If

            Case DividendDistributionType.Distribution

                If Not IsReinvestment Then
                    Dim grossDistributionReceived As String = _
                        CStr(CurrentEntity.AccountReferences("DSR-REC"))
                    Dim taxFreeAmount As String = _
                        CStr(CurrentEntity.AccountReferences("TAXFREE"))
                    Dim foreignIncome As String = _
                        CStr(CurrentEntity.AccountReferences("FORINCOME"))

                    Me.AddComponentLine("Distribution Received", _
                                     grossDistributionReceived)
                    Me.AddComponentLine("Tax Free Amount", _
                                     taxFreeAmount)
                    ' The tax deferred line gets no income account and is flagged tax deferred.
                    Me.AddComponentLine("Tax Deferred Amount", , True)
                    Me.AddComponentLine("Foreign Income", _
                                     foreignIncome)

                    ' This cast holds because lnkDefaults_LinkClicked rejects index 0, the only
                    ' string entry.
                    Dim selectedAssetClass As AssetClass = _
                        CType(cmbAssetClass.SelectedItem, AssetClass)
                    Me.AddComponentLine("Capital Gain - Taxable", _
                                     selectedAssetClass.CapitalGainTaxableAccountNumber)
                    Me.AddComponentLine("Capital Gain - Non Taxable", _
                                     selectedAssetClass.CapitalGainNonTaxableAccountNumber)

                    Dim imputationCredit As String = _
                        CStr(CurrentEntity.AccountReferences("IMPCRED"))
                    Dim withholdingTaxPaid As String = _
                        CStr(CurrentEntity.AccountReferences("WTAXPAID"))
                    Dim foreignTaxCredit As String = _
                        CStr(CurrentEntity.AccountReferences("FORTAXCRED"))
                    Dim otherTaxCredit As String = _
                        CStr(CurrentEntity.AccountReferences("OTHERTAXREBATE"))
                    Me.AddRebateLine("Imputation Credit", _
                                     imputationCredit, grossDistributionReceived)
                    Me.AddRebateLine("Withholding Tax Paid", _
                                     withholdingTaxPaid, grossDistributionReceived)
                    Me.AddRebateLine("Foreign Tax Credit", _
                                     foreignTaxCredit, grossDistributionReceived)
                    Me.AddRebateLine("Other Tax Credits", _
                                     otherTaxCredit, grossDistributionReceived)
                Else
                    Dim grossDistributionReinvested As String = _
                        CStr(CurrentEntity.AccountReferences("DSR-RIN"))
                    Dim taxFreeAmount As String = _
                        CStr(CurrentEntity.AccountReferences("TAXFREE"))
                    Dim foreignIncome As String = _
                        CStr(CurrentEntity.AccountReferences("FORINCOME"))

                    Me.AddComponentLine("Distribution Received", _
                                     grossDistributionReinvested)
                    Me.AddComponentLine("Tax Free Amount", _
                                     taxFreeAmount)
                    Me.AddComponentLine("Tax Deferred Amount", , True)

                    Me.AddComponentLine("Foreign Income", _
                                     foreignIncome)
                    Dim selectedAssetClass As AssetClass = _
                        CType(cmbAssetClass.SelectedItem, AssetClass)
                    Me.AddComponentLine("Capital Gain - Taxable", _
                                     selectedAssetClass.CapitalGainTaxableAccountNumber)
                    Me.AddComponentLine("Capital Gain - Non Taxable", _
                                     selectedAssetClass.CapitalGainNonTaxableAccountNumber)

                    Dim imputationCredit As String = _
                        CStr(CurrentEntity.AccountReferences("IMPCRED"))
                    Dim withholdingTaxPaid As String = _
                        CStr(CurrentEntity.AccountReferences("WTAXPAID"))
                    Dim foreignTaxCredit As String = _
                        CStr(CurrentEntity.AccountReferences("FORTAXCRED"))
                    Dim otherTaxCredit As String = _
                        CStr(CurrentEntity.AccountReferences("OTHERTAXREBATE"))
                    Me.AddRebateLine("Imputation Credit", _
                                     imputationCredit, grossDistributionReinvested)
                    Me.AddRebateLine("Withholding Tax Paid", _
                                     withholdingTaxPaid, grossDistributionReinvested)
                    Me.AddRebateLine("Foreign Tax Credit", _
                                     foreignTaxCredit, grossDistributionReinvested)
                    Me.AddRebateLine("Other Tax Credits", _
                                     otherTaxCredit, grossDistributionReinvested)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Updates the list of dividends which can possibly be selected for
    ''' completion. Only dividend statements relating to the dividend or 
    ''' distribution selected will be listed.
    ''' </summary>
    Private Sub cmbAsset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAsset.SelectedIndexChanged
        ' The list is emptied first so it never mixes records from two assets.
        chlItemsToInclude.Items.Clear()

        ' Only a real AssetClass passes; the placeholder string stops here.
        If cmbAssetClass.SelectedItem Is Nothing OrElse _
          Not (TypeOf (cmbAssetClass.SelectedItem) Is AssetClass) OrElse _
          cmbAsset.SelectedItem Is Nothing Then
            Exit Sub
        End If

        For Each ObjDividend As Dividend In CurrentEntity.DividendCollection.Items

            ' Only unreversed records of the current type that still await details are offered.
            If ObjDividend.DividendDistributionType = dvdType AndAlso Not ObjDividend.IsReversed AndAlso ObjDividend.DetailsLater Then
                'Only look for dividends of the appropriate type - to satisfy bug #1457
                'This functionality used to check reversed dividends, however this has
                'now been removed to satisfy bug #1407
                If ObjDividend.AssetClassNumber = CType(cmbAssetClass.SelectedItem, AssetClass).Number Then
                    If TypeOf (cmbAsset.SelectedItem) Is String Then
                        If ObjDividend.AssetCode.Equals(CStr(cmbAsset.SelectedItem)) Then
                            'To satisfy bug #1508 
                            chlItemsToInclude.Items.Add(ObjDividend)
                        End If
                    End If
                End If
            End If

        Next
        ' All records start ticked. SetItemChecked does not raise SelectedIndexChanged, so the
        ' total is recalculated explicitly below.
        For i As Integer = 0 To chlItemsToInclude.Items.Count - 1
            chlItemsToInclude.SetItemChecked(i, True)
        Next
        UpdateDividendCalculation()
    End Sub

    ''' <summary>
    '''  Get the total for the select rows of dividends
    ''' </summary>
    Private Sub chlItemsToInclude_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chlItemsToInclude.SelectedIndexChanged
        UpdateDividendCalculation()
    End Sub

    ''' <summary>
    ''' Recalculates the total when a row is ticked or unticked, using the new state of that row.
    ''' </summary>
    Private Sub chlItemsToInclude_ItemCheck(ByVal sender As System.Object, ByVal e As ItemCheckEventArgs) Handles chlItemsToInclude.ItemCheck
        Dim ComponentTotal As Decimal = 0
        For i As Integer = 0 To chlItemsToInclude.Items.Count - 1
            If (i = e.Index AndAlso e.NewValue = CheckState.Checked) OrElse _
              (i <> e.Index AndAlso chlItemsToInclude.GetItemChecked(i)) Then
                ComponentTotal += CType(chlItemsToInclude.Items(i), Dividend).DetailsLaterAmount
            End If
        Next
        cbxTotalToAllocate.DecimalValue = ComponentTotal
    End Sub

    ''' <summary>
    ''' Updates the total amount of dividends.
    ''' </summary>
    Private Sub UpdateDividendCalculation()
        ' Sums DetailsLaterAmount over ticked records only, e.g. 120.50 and 79.50 ticked give
        ' 200.00 to allocate.
        Dim ComponentTotal As Decimal = 0
        For Each ObjDividend As Dividend In chlItemsToInclude.Items
            If chlItemsToInclude.CheckedItems.Contains(ObjDividend) Then
                'This dividend has been ticked, add it to the total complete amount
                'which will give us the total amount to attribute with the 
                'component and rebate lines
                ComponentTotal += ObjDividend.DetailsLaterAmount
            End If
        Next

        cbxTotalToAllocate.DecimalValue = ComponentTotal

    End Sub

    ''' <summary>
    ''' Updates the total dividends.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateDividendCalculation()
    End Sub

    Private Sub lnkFXCalc_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFXCalc.LinkClicked
        'Show the foreign exchange calculator
        Dim FxForm As New FrmForeignExchange()
        ' Modeless and not owned by this form, so it stays open after this screen closes.
        FxForm.Show()
    End Sub

#End Region

End Class
