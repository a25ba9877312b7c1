' Records a dividend or distribution received on a financial asset as a cash receipt, or reverses
' an existing one and records a replacement. On load it fills the asset-class list. When editing,
' it rebuilds the component and tax-credit panels from a stored Dividend; for a new entry it adds
' five blank lines to each panel. Each line control raises Updated, which re-sums its panel into a
' total box, and the total boxes feed the total-income box. On Process, CreateTransaction adds a
' Dividend to the current entity's DividendCollection and builds a Transaction from GetLineItems.
' If processing fails or is declined, that Dividend is removed again. Callers set Date,
' BankAccountID, CardID, Memo and the default class and asset before showing the form, because
' Load and Process read them.
Partial Public Class FrmDividend
    Private dteTransactionDate As Date 'Only used when processing a receipt
    ''' <summary>
    ''' Copied into the new Transaction's BusinessCardID by CreateTransaction.
    ''' </summary>
    Private strCardID As String
    ''' <summary>
    ''' If no bank account with this ID is found, CreateTransaction debits AssetAccountNumber
    ''' instead.
    ''' </summary>
    Private strBankAccountID As String ' The bank account to which to credit the money
    ''' <summary>
    ''' GL account used for the receipt debit only when BankAccountID does not resolve to a bank
    ''' account.
    ''' </summary>
    Private strAssetAccountNumber As String
    ''' <summary>
    ''' Drives the captions, the help topic, the default lines loaded, the memo wording and the
    ''' journal type written to the transaction.
    ''' </summary>
    Private dvdType As DividendDistributionType
    ''' <summary>
    ''' Set only by the editing constructor. When it is Nothing or blank, the form treats the entry
    ''' as new, so cmbAsset_Leave runs its units-owned check.
    ''' </summary>
    Private strPreloadDividendID As String
    ''' <summary>
    ''' Identifies the transaction that an update reverses before a replacement is created.
    ''' </summary>
    Private strPreloadTransactionID As String
    ''' <summary>
    ''' Read once in Load to preselect the asset class, so it must be set before the form is shown.
    ''' </summary>
    Private strDefaultAssetClassNumber As String
    ''' <summary>
    ''' Read once in Load after the class is selected; the asset is chosen by its Code, because the
    ''' asset list holds code strings.
    ''' </summary>
    Private strDefaultAssetID As String
    ''' <summary>
    ''' Copied into the transaction memo; CreateTransaction appends an automatic memo unless this
    ''' text already contains one.
    ''' </summary>
    Private strMemo As String
    ''' <summary>
    ''' Only stored and shown in lblDividendAmount; it takes no part in building the transaction.
    ''' </summary>
    Private decTotalDividendAmount As Decimal

    ''' <summary>
    ''' Optional. When set, CreateTransaction passes the new transaction to it so its attachments
    ''' are attached.
    ''' </summary>
    Private objLinkedAttachmentControl As AttachmentsControl
    ''' <summary>
    ''' Passed into the new Dividend, and in LoadDefaultLines it selects the reinvestment account
    ''' references in place of the received ones.
    ''' </summary>
    Private BlnIsReinvestMent As Boolean
    ''' <summary>
    ''' Standard NEW constructor for the form, initialises the form ready for a new amount to be requested from the user
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Overloaded constructor for editing dividends
    ''' </summary>
    Sub New(ByVal argSelectedDividendID As String, ByVal argSelectedTransactionID As String)
        InitializeComponent()
        ' Only the IDs are kept. SelectedDividend and SelectedTransaction look them up again on
        ' every read, so they always reflect the entity's current collections.
        strPreloadDividendID = argSelectedDividendID
        strPreloadTransactionID = argSelectedTransactionID
    End Sub
    ''' <summary>
    ''' Must be called before Process is clicked for attachments to reach the transaction.
    ''' </summary>
    Public Sub SetLinkedAttachmentControl(ByVal argControl As AttachmentsControl)
        objLinkedAttachmentControl = argControl
    End Sub
    Public Property IsReinvestment() As Boolean
        Get
            ' Backs the flag described on the field; setting it does not refresh lines that are
            ' already loaded.
            IsReinvestment = BlnIsReinvestMent
        End Get
        Set(ByVal value As Boolean)
            BlnIsReinvestMent = value
        End Set
    End Property
    Public Property CardID() As String
        Get
            Return strCardID
        End Get
        Set(ByVal value As String)
            strCardID = value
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
        Set(ByVal Value As String)
            strDefaultAssetClassNumber = Value
        End Set
    End Property
    Public Property DefaultAssetID() As String
        Get
            Return strDefaultAssetID
        End Get
        Set(ByVal Value As String)
            strDefaultAssetID = Value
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
    Public Property TotalDividendAmount() As Decimal
        Get
            Return decTotalDividendAmount
        End Get
        Set(ByVal value As Decimal)
            decTotalDividendAmount = value
            ' Works before the form is shown because InitializeComponent in either constructor has
            ' already created the label; the value is displayed to two decimal places.
            lblDividendAmount.Text = FormatAsLocalCurrency(value, 2)
        End Set
    End Property
    Public ReadOnly Property SelectedDividend() As Dividend
        Get
            ' Nothing here means a new entry; Load and btnProcess_Click both branch on this
            ' lookup.
            SelectedDividend = DirectCast(GlobalValues.CurrentEntity.DividendCollection.GetObjectById(strPreloadDividendID), Dividend)
        End Get
    End Property
    Public ReadOnly Property SelectedTransaction() As Transaction
        Get
            ' Only read in the update path of btnProcess_Click, to reverse the original
            ' transaction.
            SelectedTransaction = DirectCast(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(strPreloadTransactionID), Transaction)
        End Get
    End Property
    Public Property DividendDistribution() As DividendDistributionType
        Get
            Return dvdType
        End Get
        Set(ByVal Value As DividendDistributionType)
            ' The setter also re-captions the form and its headings. A value outside the two cases
            ' leaves the designer captions unchanged.
            dvdType = Value
            Select Case Value
                Case DividendDistributionType.Dividend
                    Me.Text = "Dividend"
                    lblHeading.Text = "Dividend Components"
                    lblTopHeading.Text = "Dividend"
                    chkDetailsLater.Text = "Enter full dividend details later"
                Case DividendDistributionType.Distribution
                    Me.Text = "Distribution"
                    lblHeading.Text = "Distribution Components"
                    lblTopHeading.Text = "Distribution"
                    chkDetailsLater.Text = "Enter full distribution details later"
            End Select
        End Set
    End Property
    Public Property [Date]() As Date
        Get
            Return dteTransactionDate
        End Get
        Set(ByVal value As Date)
            dteTransactionDate = value
        End Set
    End Property

    Private Sub FrmDividend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Picks the help topic from the type; any other value falls back to the dividends topic.
        If Me.DividendDistribution = DividendDistributionType.Dividend Then
            CascadeHelp(Me, "Dividends.htm")
        ElseIf Me.DividendDistribution = DividendDistributionType.Distribution Then
            CascadeHelp(Me, "Distributions.htm")
        Else
            CascadeHelp(Me, "Dividends.htm")
        End If

        ' The placeholder must stay at index 0, since btnProcess_Click and lnkDefaults_LinkClicked
        ' treat index 0 as nothing selected.
        cmbAssetClass.Items.Clear()
        cmbAssetClass.Items.Add("-- Select --")

        Dim objAssetClass As AssetClass
        ' Sorting a copy leaves the entity's collection order untouched; ArrayList.Sort relies on
        ' the AssetClass items being comparable with each other.
        Dim arlTemp As New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        arlTemp.Sort()

        For Each objAssetClass In arlTemp
            ' Only financial classes not flagged Undefined are offered, because CreateTransaction
            ' casts the selection to AssetClass and builds a FinancialBlock from it.
            If objAssetClass.IsFinancial AndAlso Not objAssetClass.Undefined Then
                cmbAssetClass.Items.Add(objAssetClass)
            End If
        Next

        ' Setting index 0 raises SelectedIndexChanged, which clears cmbAsset and refills it with
        ' its own placeholder before the next lines run.
        cmbAssetClass.SelectedIndex = 0

        cmbAsset.Items.Add("-- Select --")
        cmbAsset.SelectedIndex = 0

        ' Editing path. LoadDividendDistribution replaces both panels and sets the type, and the
        ' Update caption matches the branch btnProcess_Click takes when SelectedDividend is found.
        If Not SelectedDividend Is Nothing Then ' We're editing an existing dividend or distribution
            LoadDividendDistribution(SelectedDividend)
            btnProcess.Text = "    Update"
        Else
            'Just add in 5  'blank' lines by default
            Dim i As Integer
            ' Each pass adds one component line and one rebate line, giving five of each. Lines
            ' whose control yields no ComponentLine or RebateLine are skipped by the totals and by
            ' CreateTransaction.
            For i = 1 To 5
                AddComponentLine()
                AddRebateLine()
            Next
        End If

        ' Runs after any dividend load, so a default class given while editing replaces the stored
        ' one. The class must be set before the asset, because changing the class rebuilds the
        ' asset list.
        If Not DefaultAssetClassNumber Is Nothing AndAlso DefaultAssetClassNumber.Trim.Length > 0 Then
            objAssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(DefaultAssetClassNumber)

            If Not objAssetClass Is Nothing Then
                ' Selecting the class raises SelectedIndexChanged, which refills cmbAsset with
                ' that class's codes so the default asset code below can be found.
                cmbAssetClass.SelectedItem = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(DefaultAssetClassNumber)
            End If
        End If

        Dim objAsset As FinancialBase

        If Not DefaultAssetID Is Nothing AndAlso DefaultAssetID.Trim.Length > 0 Then
            objAsset = DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(DefaultAssetID), FinancialBase)

            If Not objAsset Is Nothing Then
                ' cmbAsset holds Code strings, so the asset is selected by its code rather than by
                ' the object.
                cmbAsset.SelectedItem = objAsset.Code
            End If
        End If

    End Sub

    Public Sub LoadDividendDistribution(ByVal argDividend As Dividend)

        ' Going through the property applies the matching captions for the stored type.
        DividendDistribution = argDividend.DividendDistributionType

        ' The default-income picker is hidden while editing, because its handler would overwrite
        ' every loaded line's income account.
        lblDefaultIncome.Visible = False
        aclDefaultIncome.Visible = False

        ' Shows the stored TotalIncome to three decimal places.
        lblDividendAmount.Text = FormatAsLocalCurrency(argDividend.TotalIncome, 3)

        ' Selecting the class first rebuilds cmbAsset, which lets the stored asset code be
        ' selected on the next line.
        cmbAssetClass.SelectedItem = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argDividend.AssetClassNumber)
        cmbAsset.SelectedItem = argDividend.AssetCode

        Dim objComponentLine As ComponentLine
        Dim objTaxCreditLine As TaxCreditLine
        Dim objComponentLineControl As ComponentLineControl
        Dim objTaxCreditLineControl As TaxCreditLineControl

        ' Removes the existing lines so that only the stored lines remain.
        pnlDistributionComponents.Controls.Clear()
        pnlTaxCredits.Controls.Clear()

        For Each objComponentLine In argDividend.ComponentLines
            objComponentLineControl = New ComponentLineControl

            objComponentLineControl.NameText = objComponentLine.Name
            objComponentLineControl.TaxDeferred = objComponentLine.TaxDeferred

            objComponentLineControl.aclIncome.SetInitialAccount(objComponentLine.IncomeAccountNumber)
            objComponentLineControl.Amount = objComponentLine.Amount

            ' Position comes from the count before the add; for example the third line, added at
            ' count 2, sits at y = 48.
            objComponentLineControl.Location = New Point(0, pnlDistributionComponents.Controls.Count * 24)
            ' The handler is attached after Amount is set, so loading raises no total update here;
            ' the totals are computed once after both loops.
            AddHandler objComponentLineControl.Updated, AddressOf ComponentTotalUpdater

            pnlDistributionComponents.Controls.Add(objComponentLineControl)

        Next

        For Each objTaxCreditLine In argDividend.TaxCreditLines
            objTaxCreditLineControl = New TaxCreditLineControl

            objTaxCreditLineControl.NameText = objTaxCreditLine.Name

            objTaxCreditLineControl.aclLiability.SetInitialAccount(objTaxCreditLine.LiabilityAccountNumber)

            objTaxCreditLineControl.aclIncome.SetInitialAccount(objTaxCreditLine.IncomeAccountNumber)
            objTaxCreditLineControl.Amount = objTaxCreditLine.Amount

            ' Same stacking as the component lines, 24 pixels per existing tax-credit line.
            objTaxCreditLineControl.Location = New Point(0, pnlTaxCredits.Controls.Count * 24)

            AddHandler objTaxCreditLineControl.Updated, AddressOf RebateLineUpdater
            pnlTaxCredits.Controls.Add(objTaxCreditLineControl)

        Next

        ' Sums both panels once. The total boxes' TextChanged then drives IncomeChanged to update
        ' total income.
        ComponentTotalUpdater()
        RebateLineUpdater()

        ' Setting Checked raises CheckedChanged, which enables or disables the panels and shows or
        ' hides the details-later fields.
        chkDetailsLater.Checked = argDividend.DetailsLater

        ' A dividend stored with full details hides the checkbox, so an edit cannot switch it to
        ' details-later. A details-later dividend keeps the box visible so it can be completed.
        If Not chkDetailsLater.Checked Then
            chkDetailsLater.Visible = False
        End If

        ' Restores the amount and account used by the details-later path of CreateTransaction and
        ' GetLineItems.
        cbxAmountReceived.DecimalValue = argDividend.DetailsLaterAmount
        aclDetailsLaterAccount.AccountNumber = argDividend.DetailsLaterAccountNumber

    End Sub

    ''' <summary>
    ''' Appends a component line below the existing ones, 25 pixels per line, and shades rows by the
    ''' count before the add. For example, the first line (count 0) is at y = 0 and shaded, and the
    ''' second is at y = 25 and unshaded.
    ''' </summary>
    Private Sub AddComponentLine(Optional ByVal argName As String = "", Optional ByVal argIncomeAccountNumber As String = "", Optional ByVal argTaxDeferred As Boolean = False)

        Dim objComponentLineControl As New ComponentLineControl

        objComponentLineControl.Location = New Point(0, pnlDistributionComponents.Controls.Count * 25)

        objComponentLineControl.txtName.Text = argName
        ' An empty account number comes from the default argument, as with the tax-deferred line
        ' added by LoadDefaultLines.
        objComponentLineControl.aclIncome.SetInitialAccount(argIncomeAccountNumber)
        objComponentLineControl.chkTaxDeferred.Checked = argTaxDeferred

        If (pnlDistributionComponents.Controls.Count Mod 2 = 0) Then
            objComponentLineControl.BackColor = SystemColors.ControlLight
        End If

        ' Keeps cbxTotalCashReceived in step whenever this line changes.
        AddHandler objComponentLineControl.Updated, AddressOf ComponentTotalUpdater
        pnlDistributionComponents.Controls.Add(objComponentLineControl)

    End Sub

    ''' <summary>
    ''' Same layout and shading as AddComponentLine. A rebate line carries a liability account and
    ''' an income account; LoadDefaultLines passes the matching received or reinvested account as
    ''' the income account.
    ''' </summary>
    Private Sub AddRebateLine(Optional ByVal argName As String = "", Optional ByVal argLiabilityAccountNumber As String = "", Optional ByVal argIncomeAccountNumber As String = "")

        Dim objTaxCreditLineControl As New TaxCreditLineControl

        objTaxCreditLineControl.Location = New Point(0, pnlTaxCredits.Controls.Count * 25)

        objTaxCreditLineControl.txtName.Text = argName
        objTaxCreditLineControl.aclLiability.SetInitialAccount(argLiabilityAccountNumber)
        objTaxCreditLineControl.aclIncome.SetInitialAccount(argIncomeAccountNumber)

        If (pnlTaxCredits.Controls.Count Mod 2 = 0) Then
            objTaxCreditLineControl.BackColor = SystemColors.ControlLight
        End If

        ' Keeps cbxTotalRebates in step whenever this line changes.
        AddHandler objTaxCreditLineControl.Updated, AddressOf RebateLineUpdater
        pnlTaxCredits.Controls.Add(objTaxCreditLineControl)

    End Sub

    ''' <summary>
    ''' Sums Amount over the component controls that currently yield a ComponentLine. The For Each
    ''' casts every panel child to ComponentLineControl, so the panel must hold only that type.
    ''' </summary>
    Private Sub ComponentTotalUpdater()

        Dim decTotal As Decimal
        Dim objcontrol As ComponentLineControl

        For Each objcontrol In pnlDistributionComponents.Controls
            If Not objcontrol.ComponentLine Is Nothing Then
                decTotal += objcontrol.Amount
            End If
        Next

        ' IncomeChanged listens to this box's TextChanged and recomputes the total income from it.
        cbxTotalCashReceived.DecimalValue = decTotal

    End Sub

    ''' <summary>
    ''' Same as ComponentTotalUpdater for the tax-credit panel: it sums lines that yield a
    ''' RebateLine into cbxTotalRebates.
    ''' </summary>
    Private Sub RebateLineUpdater()

        Dim decTotal As Decimal
        Dim objcontrol As TaxCreditLineControl

        For Each objcontrol In pnlTaxCredits.Controls
            If Not objcontrol.RebateLine Is Nothing Then
                decTotal += objcontrol.Amount
            End If
        Next

        cbxTotalRebates.DecimalValue = decTotal

    End Sub

    ''' <summary>
    ''' Hands the calculator the amount box of the first tax-credit line whose amount is zero. If
    ''' every line has a non-zero amount, Nothing is passed. The calculator is shown modally.
    ''' </summary>
    Private Sub lnkShowCalculator_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkShowCalculator.LinkClicked

        Dim objReferencedForm As New FrmImputationCreditCalc
        Dim objTaxCreditLineControl As TaxCreditLineControl
        Dim objReferencedControl As CurrencyBox = Nothing

        For Each objTaxCreditLineControl In pnlTaxCredits.Controls

            If objTaxCreditLineControl.cbxAmount.DecimalValue = 0 Then
                objReferencedControl = objTaxCreditLineControl.cbxAmount
                Exit For
            End If

        Next

        objReferencedForm.SetReferencedControl(objReferencedControl)
        objReferencedForm.ShowDialog()

    End Sub

    Private Sub IncomeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTotalRebates.TextChanged, cbxTotalCashReceived.TextChanged

        Dim decCash As Decimal = cbxTotalCashReceived.DecimalValue
        Dim decRebates As Decimal = cbxTotalRebates.DecimalValue

        ' Total income is cash plus tax credits; for example, 70 cash and 30 credits give 100.
        Dim decTotalIncome As Decimal = decCash + decRebates

        cbxTotalIncome.DecimalValue = decTotalIncome

    End Sub

    ''' <summary>
    ''' Requires both combos to hold real selections, because index 0 is a placeholder string that
    ''' cannot be cast to AssetClass. As a side effect it adds the Dividend to the entity before the
    ''' transaction is processed, so the caller must remove it if processing fails or is declined.
    ''' </summary>
    Private Function CreateTransaction() As Transaction

        Dim strAssetCode As String = CType(cmbAsset.SelectedItem, String)
        Dim objAssetClass As AssetClass = DirectCast(cmbAssetClass.SelectedItem, AssetClass)
        ' The block groups the assets with this class and code as at the form's date; their IDs
        ' are recorded on the dividend and passed to every line item.
        Dim objFinBlock As FinancialBlock = FinancialAssetHelper.FinancialBlock(objAssetClass.Number, strAssetCode, Me.Date, Nothing)

        Dim objBankAccount As BankAccount = DirectCast(GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(Me.BankAccountID), BankAccount)
        Dim objDividend As Dividend
        Dim objTransaction As Transaction
        Dim objLineItem As LineItem
        Dim strBankAccountGLNumber As String = ""
        Dim strDividendID As String

        ' The receipt debit goes to the bank account's GL account when BankAccountID resolves, and
        ' otherwise to AssetAccountNumber.
        If Not objBankAccount Is Nothing Then
            strBankAccountGLNumber = objBankAccount.GLAccountNumber
        Else
            strBankAccountGLNumber = Me.AssetAccountNumber
        End If


        objDividend = New Dividend(Me.Date, DividendDistribution, objAssetClass.Number, strAssetCode, Me.IsReinvestment, chkDetailsLater.Checked, cbxAmountReceived.DecimalValue, aclDetailsLaterAccount.AccountNumber, strBankAccountGLNumber)

        For Each objAsset As Asset In objFinBlock.Assets
            objDividend.AssetIDs.Add(objAsset.ID)
        Next

        ' With full details, only lines that yield a ComponentLine or TaxCreditLine are stored.
        ' With details later, no lines are stored and only the received amount is kept.
        If Not chkDetailsLater.Checked Then

            For Each objComponentLineControl As ComponentLineControl In pnlDistributionComponents.Controls
                Dim objComponentLine As ComponentLine = objComponentLineControl.ComponentLine
                If Not objComponentLine Is Nothing Then objDividend.ComponentLines.Add(objComponentLine)
            Next

            For Each objRebateLineControl As TaxCreditLineControl In pnlTaxCredits.Controls
                Dim objTaxCreditLine As TaxCreditLine = objRebateLineControl.RebateLine
                If Not objTaxCreditLine Is Nothing Then objDividend.TaxCreditLines.Add(objTaxCreditLine)
            Next

            ' The flags are set explicitly so the stored values match the branch taken, whatever
            ' the constructor received.
            objDividend.DetailsLater = False
            objDividend.DetailsLaterAmount = 0

        Else
            objDividend.DetailsLater = True
            objDividend.DetailsLaterAmount = cbxAmountReceived.DecimalValue
        End If

        ' The ID returned by Add becomes the transaction's DividendTagID, which btnProcess_Click
        ' uses to find the dividend again or remove it.
        strDividendID = GlobalValues.CurrentEntity.DividendCollection.Add(objDividend).ID

        objTransaction = New Transaction

        If Not objBankAccount Is Nothing Then
            objTransaction.BankAccountID = objBankAccount.ID
        End If

        objTransaction.BusinessCardID = strCardID
        ' Created today but dated with the form's Date, which is also used for the line items and
        ' the memo.
        objTransaction.DateCreated = Today
        objTransaction.DateMarked = Me.Date

        objTransaction.DividendTagID = strDividendID
        objTransaction.Memo = Me.Memo
        ' The automatic memo is appended only once, so a memo that already contains the marker is
        ' left as is. For example, a memo "Q2" becomes "Q2 (automatic memo: dividend received
        ' from" followed by the block code, "on", and the short date in the entity's culture. A
        ' Nothing memo yields text that starts with a space.
        If objTransaction.Memo Is Nothing OrElse objTransaction.Memo.IndexOf("(automatic memo:") = -1 Then
            If DividendDistribution = DividendDistributionType.Dividend Then
                objTransaction.Memo = objTransaction.Memo & " (automatic memo: dividend received from " & objFinBlock.Code & " on " & objTransaction.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
            Else
                objTransaction.Memo = objTransaction.Memo & " (automatic memo: distribution received from " & objFinBlock.Code & " on " & objTransaction.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")"
            End If
        End If
        ' Stores the enum name, either Dividend or Distribution, as the journal type.
        objTransaction.PaymentReceiptJournalType = DividendDistribution.ToString
        objTransaction.Type = TransactionType.CashReceipt

        For Each objLineItem In GetLineItems(objDividend.AssetIDs, objTransaction.DateMarked, strBankAccountGLNumber)
            objTransaction.LineItems.Add(objLineItem)
        Next

        ' Attachments are added to the transaction before it is returned for confirmation and
        ' processing.
        If Not objLinkedAttachmentControl Is Nothing Then objLinkedAttachmentControl.AttachItems(objTransaction)

        Return objTransaction

    End Function

    ''' <summary>
    ''' With full details, it collects each component control's line items and sums their amounts
    ''' into one bank debit, then appends each tax-credit control's items. For example, component
    ''' items of 70 and 5 give a debit of 75. With details later, it builds a matching debit and
    ''' credit for the amount received, and only the credit carries the asset IDs.
    ''' </summary>
    Private Function GetLineItems(ByVal argAssetIDs As ArrayList, ByVal argDate As Date, ByVal argBankAccountGLNumber As String) As ArrayList

        Dim arlLineItems As New ArrayList
        Dim objComponentLineControl As ComponentLineControl
        Dim objLineItem As LineItem
        Dim arlLineItems2 As ArrayList
        Dim objRebateLineControl As TaxCreditLineControl
        Dim objLineItem2 As LineItem
        Dim objLineItem3 As LineItem
        Dim decTotal As Decimal
        If Not chkDetailsLater.Checked Then
            For Each objComponentLineControl In pnlDistributionComponents.Controls

                For Each objLineItem In objComponentLineControl.GetLineItems(argAssetIDs, argDate)
                    arlLineItems.Add(objLineItem)
                    decTotal += objLineItem.Amount
                Next
            Next

            arlLineItems.Add(New LineItem(argBankAccountGLNumber, decTotal, LineItemType.Debit, Nothing))

            ' Tax-credit items are appended after the debit, and decTotal is already fixed at that
            ' point, so they do not change the bank debit.
            For Each objRebateLineControl In pnlTaxCredits.Controls

                arlLineItems2 = objRebateLineControl.LineItems(argAssetIDs)

                ' At this point the list already holds the bank debit, so the condition holds.
                If arlLineItems.Count > 0 Then
                    arlLineItems.AddRange(arlLineItems2)
                End If

            Next
        Else
            objLineItem2 = New LineItem(argBankAccountGLNumber, cbxAmountReceived.DecimalValue, LineItemType.Debit, Nothing)
            arlLineItems.Add(objLineItem2)
            objLineItem3 = New LineItem(aclDetailsLaterAccount.AccountNumber, cbxAmountReceived.DecimalValue, LineItemType.Credit, argAssetIDs)
            arlLineItems.Add(objLineItem3)

        End If
        Return arlLineItems

    End Function

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim objtransaction As Transaction
        Dim objNewDividend As Dividend


        ' The same placeholder check as lnkDefaults_LinkClicked; CreateTransaction cannot cast the
        ' placeholder entries.
        If cmbAssetClass.SelectedIndex = 0 Then
            MessageBox.Show("Please select an asset class.", "No Asset Class Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAssetClass.DroppedDown = True
            Exit Sub
        ElseIf cmbAsset.SelectedIndex = 0 Then
            MessageBox.Show("Please select an asset.", "No Asset Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAsset.DroppedDown = True
            Exit Sub
        End If


        ' New entry: build the transaction, show its full display string for confirmation, then
        ' process it.
        If SelectedDividend Is Nothing Then

            objtransaction = CreateTransaction()
            ' Declining here returns without processing and removes the dividend record added by
            ' CreateTransaction.
            If MessageBox.Show("Create the following transaction to record this " & Me.Text & "?" & vbNewLine & vbNewLine & objtransaction.FullDisplayString, "Create Transaction?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Cost-base reductions run only after a successful Process, on the dividend found
                ' through DividendTagID. DialogResult Yes then closes the modal form.
                If objtransaction.Process Then
                    MessageBox.Show(Me.Text & " recorded successfully.", Me.Text & " successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    objNewDividend = CType(GlobalValues.CurrentEntity.DividendCollection.GetObjectById(objtransaction.DividendTagID), Dividend)
                    objNewDividend.ProcessCostBaseReductions()
                    DialogResult = Windows.Forms.DialogResult.Yes
                Else
                    MessageBox.Show("This transaction could not be processed", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Removes the dividend record that CreateTransaction added, since its
                    ' transaction was not recorded.
                    GlobalValues.CurrentEntity.DividendCollection.Remove(GlobalValues.CurrentEntity.DividendCollection.GetObjectById(objtransaction.DividendTagID))
                End If
            Else
                GlobalValues.CurrentEntity.DividendCollection.Remove(GlobalValues.CurrentEntity.DividendCollection.GetObjectById(objtransaction.DividendTagID))
            End If
        Else
            ' Update path: the original transaction is reversed first, then a replacement is built
            ' from the current field values.
            If MessageBox.Show("Updating will reverse the original " & DividendDistribution.ToString & " and process another with the details entered here." & vbNewLine & "All changes are automated, including accounting entries and updates to the asset ledger." & vbNewLine & vbNewLine & "Are you sure you want to update this " & dvdType.ToString & "?", "Update?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Me.SelectedTransaction.Reverse(True)
                Dim objNewTransaction As Transaction
                objNewTransaction = CreateTransaction()
                If objNewTransaction.Process Then
                    MessageBox.Show(Me.Text & " recorded successfully.", Me.Text & " successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    objNewDividend = CType(GlobalValues.CurrentEntity.DividendCollection.GetObjectById(objNewTransaction.DividendTagID), Dividend)
                    objNewDividend.ProcessCostBaseReductions()
                    DialogResult = Windows.Forms.DialogResult.Yes
                Else
                    MessageBox.Show("This transaction could not be processed", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Only the new Dividend is removed; the reversal made above stays in effect.
                    GlobalValues.CurrentEntity.DividendCollection.Remove(GlobalValues.CurrentEntity.DividendCollection.GetObjectById(objNewTransaction.DividendTagID))
                End If
            End If
        End If

    End Sub

    Private Sub cmbAssetClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAssetClass.SelectedIndexChanged

        ' The asset list is rebuilt on every class change. Its placeholder at index 0 is what the
        ' validations test for.
        cmbAsset.Items.Clear()
        cmbAsset.Items.Add("--Select--")

        If cmbAssetClass.SelectedIndex <> 0 Then ' A class has been selected

            Dim objAsset As Asset
            Dim objFinancialAsset As FinancialStandard

            For Each objAsset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' Each asset in the selected class is cast to FinancialStandard, so every asset of
                ' a listed class must be of that type.
                If objAsset.AssetClassNumber.Equals(DirectCast(cmbAssetClass.SelectedItem, AssetClass).Number) Then
                    objFinancialAsset = DirectCast(objAsset, FinancialStandard)
                    ' Several assets can share one code, as the FinancialBlock lookup groups them,
                    ' so each code is listed once.
                    If Not cmbAsset.Items.Contains(objFinancialAsset.Code) Then
                        cmbAsset.Items.Add(objFinancialAsset.Code)
                    End If
                End If
            Next
        End If

        ' A class change always clears the asset choice, forcing a fresh selection.
        cmbAsset.SelectedIndex = 0

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' Closes the modal form with Cancel; nothing is recorded.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub lnkAddMoreComponents_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMoreComponents.LinkClicked

        AddComponentLine()

    End Sub

    Private Sub lnkAddMoreTaxCreditLines_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMoreTaxCreditLines.LinkClicked
        AddRebateLine()
    End Sub

    Private Sub lnkDefaults_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDefaults.LinkClicked

        ' Both selections are required here because LoadDefaultLines reads the capital-gain
        ' accounts from the selected class for distributions.
        If cmbAssetClass.SelectedIndex = 0 Then
            MessageBox.Show("Please select an asset class.", "No Asset Class Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAssetClass.DroppedDown = True
            Exit Sub
        ElseIf cmbAsset.SelectedIndex = 0 Then
            MessageBox.Show("Please select an asset.", "No Asset Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAsset.DroppedDown = True
            Exit Sub
        End If
        ' LoadDefaultLines clears both panels first, so lines already entered are lost, which is
        ' why the user confirms here.
        If MessageBox.Show("Loading defaults will clear the fields and values you have already entered." & vbNewLine & vbNewLine & "Would you like to proceed with loading defaults?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            LoadDefaultLines()
        End If

    End Sub

    ''' <summary>
    ''' Replaces both panels with preset lines for the type and reinvestment flag, taking account
    ''' numbers from the entity's AccountReferences. A dividend gets one component line and two
    ''' tax-credit lines. A distribution gets six component lines, one of them tax-deferred with no
    ''' account, and four tax-credit lines, all using the received or reinvested account as their
    ''' income account.
    ''' </summary>
    Private Sub LoadDefaultLines()
        pnlDistributionComponents.Controls.Clear()
        pnlTaxCredits.Controls.Clear()

        Dim strDividendReceived As String
        Dim strDividendReinvested As String
        Dim strImputationCredit As String
        Dim strImputationCredit2 As String
        Dim strImputationCredit3 As String
        Dim strWTaxPaid As String
        Dim strWTaxPaid2 As String
        Dim strWTaxPaid3 As String
        Dim strDistributionReceived As String
        Dim strDistributionReceived2 As String

        Dim strForeignIncomeReceived As String
        Dim strForeignIncomeReceived2 As String

        Dim strTaxFree As String
        Dim strTaxFree2 As String

        Dim strForeignTaxCredit As String
        Dim strForeignTaxCredit2 As String

        Dim strOtherTaxCredit2 As String
        Dim strOtherTaxCredit3 As String

        ' Any other type adds no lines, leaving both panels empty.
        Select Case DividendDistribution

            Case DividendDistributionType.Dividend
                If Not IsReinvestment Then
                    strDividendReceived = CStr(GlobalValues.CurrentEntity.AccountReferences("DVR-REC"))
                    strImputationCredit = CStr(GlobalValues.CurrentEntity.AccountReferences("IMPCRED"))
                    strWTaxPaid = CStr(GlobalValues.CurrentEntity.AccountReferences("WTAXPAID"))
                    AddComponentLine("Dividend Received", strDividendReceived)
                    AddRebateLine("Imputation Credit", strImputationCredit, strDividendReceived)
                    AddRebateLine("Withholding Tax Paid", strWTaxPaid, strDividendReceived)
                Else
                    strDividendReinvested = CStr(GlobalValues.CurrentEntity.AccountReferences("DVR-RIN"))
                    strImputationCredit2 = CStr(GlobalValues.CurrentEntity.AccountReferences("IMPCRED"))
                    strWTaxPaid2 = CStr(GlobalValues.CurrentEntity.AccountReferences("WTAXPAID"))
                    AddComponentLine("Dividend Reinvested", strDividendReinvested)
                    AddRebateLine("Imputation Credit", strImputationCredit2, strDividendReinvested)
                    AddRebateLine("Withholding Tax Paid", strWTaxPaid2, strDividendReinvested)
                End If

            Case DividendDistributionType.Distribution
                If Not IsReinvestment Then
                    strDistributionReceived = CStr(GlobalValues.CurrentEntity.AccountReferences("DSR-REC"))
                    strTaxFree = CStr(GlobalValues.CurrentEntity.AccountReferences("TAXFREE"))
                    strForeignIncomeReceived = CStr(GlobalValues.CurrentEntity.AccountReferences("FORINCOME"))
                    AddComponentLine("Distribution Received", strDistributionReceived)
                    AddComponentLine("Tax Free Amount", strTaxFree)
                    AddComponentLine("Tax Deferred Amount", , True)
                    AddComponentLine("Foreign Income", strForeignIncomeReceived)
                    Dim objAssetClass As AssetClass
                    objAssetClass = CType(cmbAssetClass.SelectedItem, AssetClass)
                    AddComponentLine("Capital Gain - Taxable", objAssetClass.CapitalGainTaxableAccountNumber)
                    AddComponentLine("Capital Gain - Non Taxable", objAssetClass.CapitalGainNonTaxableAccountNumber)
                    strImputationCredit3 = CStr(GlobalValues.CurrentEntity.AccountReferences("IMPCRED"))
                    strWTaxPaid3 = CStr(GlobalValues.CurrentEntity.AccountReferences("WTAXPAID"))
                    strForeignTaxCredit = CStr(GlobalValues.CurrentEntity.AccountReferences("FORTAXCRED"))
                    strOtherTaxCredit2 = CStr(GlobalValues.CurrentEntity.AccountReferences("OTHERTAXREBATE"))
                    AddRebateLine("Imputation Credit", strImputationCredit3, strDistributionReceived)
                    AddRebateLine("Withholding Tax Paid", strWTaxPaid3, strDistributionReceived)
                    AddRebateLine("Foreign Tax Credit", strForeignTaxCredit, strDistributionReceived)
                    AddRebateLine("Other Tax Credits", strOtherTaxCredit2, strDistributionReceived)
                Else
                    strDistributionReceived2 = CStr(GlobalValues.CurrentEntity.AccountReferences("DSR-RIN"))
                    strTaxFree2 = CStr(GlobalValues.CurrentEntity.AccountReferences("TAXFREE"))
                    strForeignIncomeReceived2 = CStr(GlobalValues.CurrentEntity.AccountReferences("FORINCOME"))
                    AddComponentLine("Distribution Received", strDistributionReceived2)
                    AddComponentLine("Tax Free Amount", strTaxFree2)
                    AddComponentLine("Tax Deferred Amount", , True)
                    AddComponentLine("Foreign Income", strForeignIncomeReceived2)
                    Dim objAssetClass As AssetClass
                    objAssetClass = CType(cmbAssetClass.SelectedItem, AssetClass)
                    AddComponentLine("Capital Gain - Taxable", objAssetClass.CapitalGainTaxableAccountNumber)
                    AddComponentLine("Capital Gain - Non Taxable", objAssetClass.CapitalGainNonTaxableAccountNumber)
                    strImputationCredit2 = CStr(GlobalValues.CurrentEntity.AccountReferences("IMPCRED"))
                    strWTaxPaid2 = CStr(GlobalValues.CurrentEntity.AccountReferences("WTAXPAID"))
                    strForeignTaxCredit2 = CStr(GlobalValues.CurrentEntity.AccountReferences("FORTAXCRED"))
                    strOtherTaxCredit3 = CStr(GlobalValues.CurrentEntity.AccountReferences("OTHERTAXREBATE"))
                    AddRebateLine("Imputation Credit", strImputationCredit2, strDistributionReceived2)
                    AddRebateLine("Withholding Tax Paid", strWTaxPaid2, strDistributionReceived2)
                    AddRebateLine("Foreign Tax Credit", strForeignTaxCredit2, strDistributionReceived2)
                    AddRebateLine("Other Tax Credits", strOtherTaxCredit3, strDistributionReceived2)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Copies the chosen default income account onto every line's income account in both panels.
    ''' Clearing the picker, which gives Nothing, leaves the lines unchanged.
    ''' </summary>
    Private Sub aclDefaultIncome_AccountChanged(ByVal argAccount As Account) Handles aclDefaultIncome.AccountChanged

        If Not aclDefaultIncome.Account Is Nothing Then

            Dim objTempAccount As Account
            Dim objComponentLineControl As ComponentLineControl
            Dim objRebateLineControl As TaxCreditLineControl

            objTempAccount = aclDefaultIncome.Account

            For Each objComponentLineControl In pnlDistributionComponents.Controls
                objComponentLineControl.aclIncome.Account = objTempAccount
            Next

            For Each objRebateLineControl In pnlTaxCredits.Controls
                objRebateLineControl.aclIncome.Account = objTempAccount
            Next

        End If

    End Sub

    Private Sub chkDetailsLater_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDetailsLater.CheckedChanged
        ' Checking disables the panels without clearing them; CreateTransaction and GetLineItems
        ' ignore their lines while the box is checked.
        If chkDetailsLater.Checked Then
            pnlDistributionComponents.Enabled = False
            pnlTaxCredits.Enabled = False
            cbxAmountReceived.Visible = True
            aclDetailsLaterAccount.Visible = True
            lblNoDetailAccount.Visible = True
            lblNoDetailAmount.Visible = True
            ' Loads the defaults only when both panels are empty, so lines already entered are
            ' kept.
            If pnlDistributionComponents.Controls.Count = 0 AndAlso pnlTaxCredits.Controls.Count = 0 Then
                LoadDefaultLines()
            End If
        Else
            pnlDistributionComponents.Enabled = True
            pnlTaxCredits.Enabled = True
            cbxAmountReceived.Visible = False
            aclDetailsLaterAccount.Visible = False
            lblNoDetailAccount.Visible = False
            lblNoDetailAmount.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Warns on leaving the asset box when units owned on the form's Date are zero or negative.
    ''' Units are summed over the block's assets through the asset's default indexer at that date.
    ''' Answering No refocuses the list; answering Yes continues. Processing itself is not blocked.
    ''' </summary>
    Private Sub cmbAsset_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAsset.Leave
        ' Edits skip the check because the stored dividend's asset was already accepted.
        If strPreloadDividendID Is Nothing OrElse strPreloadDividendID.Trim.Length = 0 Then 'Only if we're adding a new dividend, not editing one.
            If cmbAssetClass.SelectedIndex <> 0 AndAlso cmbAsset.SelectedIndex <> 0 Then
                Dim strAssetCode As String = CType(cmbAsset.SelectedItem, String)
                Dim objAssetClass As AssetClass = DirectCast(cmbAssetClass.SelectedItem, AssetClass)
                Dim objFinBlock As FinancialBlock = FinancialAssetHelper.FinancialBlock(objAssetClass.Number, strAssetCode, Me.Date)
                Dim decUnitsOwned As Decimal
                Dim objAsset As FinancialBase

                For Each objAsset In objFinBlock.Assets
                    decUnitsOwned += objAsset(Me.Date)
                Next

                If (decUnitsOwned = 0) Then
                    If (MessageBox.Show("The total number of units owned in " & strAssetCode & " on " & FormatDateAsString(Me.Date) & " is zero." & vbNewLine & vbNewLine & "Are you sure you would like to proceed and record a " & Me.DividendDistribution.ToString.ToLower & " for this asset?", "Zero units owned", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                        cmbAsset.Focus()
                        cmbAsset.DroppedDown = True
                        Exit Sub
                    Else
                        'Proceed
                    End If
                ElseIf (decUnitsOwned < 0) Then
                    If (MessageBox.Show("The total number of units owned in " & strAssetCode & " on " & FormatDateAsString(Me.Date) & " is negative." & vbNewLine & vbNewLine & "Are you sure you would like to proceed and record a " & Me.DividendDistribution.ToString.ToLower & " for this asset?", "Negative number of units owned", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                        cmbAsset.Focus()
                        cmbAsset.DroppedDown = True
                        Exit Sub
                    Else
                        'Proceed
                    End If
                Else
                    'Units owned is positive
                    'Proceed
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the exchange calculator without a dialog; no values pass between it and this form.
    ''' </summary>
    Private Sub lnkFXCalc_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFXCalc.LinkClicked
        Dim objForeignExchangeCalculator As New FrmForeignExchange()
        objForeignExchangeCalculator.Show()
    End Sub
End Class
