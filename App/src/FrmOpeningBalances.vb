Imports ManageInvest.BusinessLogicObjects

Public Class FrmOpeningBalances
    Private Class AccountNumberComparer
        Implements System.Collections.IComparer
        ''' <summary>
        ''' Orders accounts by ascending Number. Any item that is not an Account makes the cast
        ''' fail.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim LeftAccount As Account = CType(x, Account)
            Dim RightAccount As Account = CType(y, Account)
            Return LeftAccount.Number.CompareTo(RightAccount.Number)
        End Function
    End Class
    ''' <summary>
    ''' The parameter list must match ListHandler, because the BeginInvoke argument array is bound
    ''' to it by position.
    ''' </summary>
    Public Delegate Sub LHandler(ByVal argAsset As System.Collections.ArrayList, ByVal argLiability As System.Collections.ArrayList, ByVal argEquity As System.Collections.ArrayList)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Utilities.SetToLocal(Me)

        objListMaker = New OpeningBalancesControlLoader()
        ' The handler is attached here, before Load calls CreateLists, so the ready event cannot
        ' be raised before anything is listening.
        AddHandler objListMaker.ArrayListsReady, New OpeningBalancesControlLoader.ArrayListsReadyEventHandler(AddressOf Me.ListReadyHandler)
    End Sub

    'the object which contains the lists 
    Private objListMaker As OpeningBalancesControlLoader

    Private Sub FrmOpeningBalances_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "LoadingOpeningBalances.htm")
        'set the default dates up
        If GlobalValues.CurrentEntity.StartOfPeriod > GlobalValues.CurrentEntity.DateFormed Then
            dteDate.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
        Else
            dteDate.DateValue = GlobalValues.CurrentEntity.DateFormed
        End If

        LoadAccountLines()
    End Sub

    Private Sub LoadAccountLines()
        'clear any existing controls in the tabs
        pnlAssets.Controls.Clear()
        pnlLiabilities.Controls.Clear()
        pnlEquity.Controls.Clear()

        'create a temporary label for initial display when loading the screen
        Dim lblPlaceHolder As New Label
        lblPlaceHolder.Text = "Loading accounts for opening balances, please wait"
        lblPlaceHolder.Location = New Point(30, 30)
        lblPlaceHolder.Width = 350
        lblPlaceHolder.ForeColor = Color.Blue
        ' The placeholder goes on the assets panel only, and ListHandler removes it.
        pnlAssets.Controls.Add(lblPlaceHolder)

        ' The buttons and the wait cursor are restored only in ListHandler, once the lists have
        ' arrived, as the buttons' loops cannot run over the placeholder label.
        btnProcess.Enabled = False
        btnSave.Enabled = False
        btnCheckAll.Enabled = False
        btnUncheckAll.Enabled = False
        Button1.Enabled = False
        Cursor = Cursors.WaitCursor
        'call the object which asynchronously loads the lists of assets, liabilities and equity
        objListMaker.CreateLists()
    End Sub

    ''' <summary>
    ''' A Nothing OpeningBalanceSave means no draft was stored, and the lines are left as loaded.
    ''' </summary>
    Private Sub LoadPreviouslySavedData()
        Dim Info As OpeningBalanceSavedInfo
        Dim CurrentLine As LoadOpeningBalanceLine
        Info = GlobalValues.CurrentEntity.OpeningBalanceSave
        If Info Is Nothing = False Then
            'opening balances have been previously saved
            'inform user
            MessageBox.Show("An opening balance transaction was previously saved." & ControlChars.CrLf & "The details of this transaction will be loaded up for the display.", _
             "Saved Transaction", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Asterisk)
            'fill in the user control to show this data
            'place date in control
            dteDate.DateValue = Info.SaveDate
            'place memo in control
            txtMemo.Text = Info.Memo

            Dim Accounts As Hashtable = Info.Accounts
            Dim IAccount As OpeningBalanceSavedAmount
            'look thru the tabs and load the accounts for each account saved

            For Each CurrentLine In pnlAssets.Controls
                ' A Hashtable returns Nothing for a missing key, so accounts with no saved entry
                ' keep their current values.
                IAccount = CType(Accounts(CurrentLine.AccountNumber), OpeningBalanceSavedAmount)
                If IAccount Is Nothing = False Then
                    ' Only one column is restored per account, and a nonzero debit wins. For
                    ' example, a saved DR 0 and CR 150 puts 150 in the credit box only.
                    If IAccount.DR <> Decimal.Zero Then
                        CurrentLine.ctxDR.DecimalValue = IAccount.DR
                    Else
                        CurrentLine.ctxCR.DecimalValue = IAccount.CR
                    End If
                End If

            Next

            For Each CurrentLine In pnlLiabilities.Controls
                IAccount = CType(Accounts(CurrentLine.AccountNumber), OpeningBalanceSavedAmount)
                If IAccount Is Nothing = False Then
                    If IAccount.DR <> Decimal.Zero Then
                        CurrentLine.ctxDR.DecimalValue = IAccount.DR
                    Else
                        CurrentLine.ctxCR.DecimalValue = IAccount.CR
                    End If
                End If

            Next

            For Each CurrentLine In pnlEquity.Controls
                IAccount = CType(Accounts(CurrentLine.AccountNumber), OpeningBalanceSavedAmount)
                If IAccount Is Nothing = False Then
                    If IAccount.DR <> Decimal.Zero Then
                        CurrentLine.ctxDR.DecimalValue = IAccount.DR
                    Else
                        CurrentLine.ctxCR.DecimalValue = IAccount.CR
                    End If
                End If

            Next
        End If
    End Sub


    ''' <summary>
    ''' The whole panel is summed again on every change, so the subtotal never depends on the order
    ''' in which lines were edited.
    ''' </summary>
    Private Sub AssetDebitChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim Total As Decimal = Decimal.Zero
        Dim EachLine As LoadOpeningBalanceLine
        For Each EachLine In pnlAssets.Controls
            If EachLine.ShowDRCR = True Then
                Total += EachLine.ctxDR.DecimalValue
            End If
        Next
        ' Writing Text, rather than adding to the old value, raises TextChanged on the subtotal
        ' box, and that drives the grand total below.
        ctxAssetDRTotal.Text = Utilities.FormatAsLocalCurrency(Total, 2)
    End Sub

    Private Sub AssetCreditChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim Total As Decimal = Decimal.Zero
        Dim EachLine As LoadOpeningBalanceLine
        For Each EachLine In pnlAssets.Controls
            If EachLine.ShowDRCR = True Then
                Total += EachLine.ctxCR.DecimalValue
            End If
        Next
        ctxAssetCRTotal.Text = Utilities.FormatAsLocalCurrency(Total, 2)
    End Sub

    Private Sub LiabilityDebitChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim Total As Decimal = Decimal.Zero
        Dim EachLine As LoadOpeningBalanceLine
        For Each EachLine In pnlLiabilities.Controls
            If EachLine.ShowDRCR = True Then
                Total += EachLine.ctxDR.DecimalValue
            End If
        Next
        ctxLiabDRTotal.Text = Utilities.FormatAsLocalCurrency(Total, 2)
    End Sub

    Private Sub LiabilityCreditChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim Total As Decimal = Decimal.Zero
        Dim EachLine As LoadOpeningBalanceLine
        For Each EachLine In pnlLiabilities.Controls
            If EachLine.ShowDRCR = True Then
                Total += EachLine.ctxCR.DecimalValue
            End If
        Next
        ctxLiabCRTotal.Text = Utilities.FormatAsLocalCurrency(Total, 2)
    End Sub

    Private Sub EquityDebitChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim Total As Decimal = Decimal.Zero
        Dim EachLine As LoadOpeningBalanceLine
        For Each EachLine In pnlEquity.Controls
            If EachLine.ShowDRCR = True Then
                Total += EachLine.ctxDR.DecimalValue
            End If
        Next
        ctxEquityDRTotal.Text = Utilities.FormatAsLocalCurrency(Total, 2)
    End Sub

    Private Sub EquityCreditChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim Total As Decimal = Decimal.Zero
        Dim EachLine As LoadOpeningBalanceLine
        For Each EachLine In pnlEquity.Controls
            If EachLine.ShowDRCR = True Then
                Total += EachLine.ctxCR.DecimalValue
            End If
        Next
        ctxEquityCRTotal.Text = Utilities.FormatAsLocalCurrency(Total, 2)
    End Sub

    ''' <summary>
    ''' Recomputed from the three displayed subtotals. A subtotal only reaches the grand total if it
    ''' is written through its Text. For example, assets 1,000 + equity 250 + liabilities 0 gives
    ''' 1,250.
    ''' </summary>
    Private Sub DRSubTotals_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctxAssetDRTotal.TextChanged, _
    ctxLiabDRTotal.TextChanged, _
    ctxEquityDRTotal.TextChanged
        Dim Total As Decimal = Decimal.Zero
        Total += ctxAssetDRTotal.DecimalValue
        Total += ctxEquityDRTotal.DecimalValue
        Total += ctxLiabDRTotal.DecimalValue
        ctxDRTotal.DecimalValue = Total
    End Sub

    Private Sub CRSubTotals_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctxAssetCRTotal.TextChanged, _
    ctxLiabCRTotal.TextChanged, _
    ctxEquityCRTotal.TextChanged
        Dim Total As Decimal = Decimal.Zero
        Total += ctxAssetCRTotal.DecimalValue
        Total += ctxEquityCRTotal.DecimalValue
        Total += ctxLiabCRTotal.DecimalValue
        ctxCRTotal.DecimalValue = Total
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ' Both totals come from the displayed boxes, so the balance check compares exactly what
        ' the user sees.
        Dim DebitTotal As Decimal = ctxDRTotal.DecimalValue
        Dim CreditTotal As Decimal = ctxCRTotal.DecimalValue
        ' In Visual Basic, Nothing for a Date is the minimum date. That is the value left after
        ' ClearLines, so the user must pick a date again before processing.
        If dteDate.DateValue = Nothing Then
            MessageBox.Show("Please enter a valid date for this transaction.", _
            "Invalid Date", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Both period bounds are inclusive.
        If dteDate.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod _
         AndAlso dteDate.DateValue <= GlobalValues.CurrentEntity.EndOfPeriod Then
            'yes
        Else
            MessageBox.Show("Please enter a date that is between the Start and End Dates for the period as defined under Settings.", _
            "Date out of Range", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            Exit Sub
        End If
        'first check if the total debit columns and total credit columns are the same
        If DebitTotal <> CreditTotal Then
            MessageBox.Show("This transaction does not balance." & ControlChars.Cr & ControlChars.CrLf & _
             "Debit Total: " & ControlChars.Tab & Utilities.FormatAsLocalCurrency(DebitTotal, 2) & ControlChars.CrLf & _
             "Credit Total: " & ControlChars.Tab & Utilities.FormatAsLocalCurrency(CreditTotal, 2) & ControlChars.CrLf & ControlChars.CrLf & _
             "Please ensure the transaction balances before clicking Process.", _
             "Unbalanced Transaction", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Error)
            Exit Sub
        End If

        'build the transaction object
        Dim TransactionObject As New Transaction

        Dim LineItems As ArrayList = CreateLineItems()
        'add the line items to the transaction object
        Dim LI As LineItem

        For Each LI In LineItems
            TransactionObject.LineItems.Add(LI)
        Next

        'set the other params of the transaction object
        TransactionObject.DateCreated = Today
        TransactionObject.DateMarked = dteDate.DateValue
        TransactionObject.Memo = txtMemo.Text
        TransactionObject.Type = TransactionType.OpeningBalance

        'display this information to the user and ask for confirmation
        If MessageBox.Show("Procced with processsing Opening Balance as entered?", _
                           "Proceed?", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question _
                           ) = DialogResult.Yes Then
            'user responded yes
            If TransactionObject.Process() = False Then
                'there was a problem while processing the transaction
                MessageBox.Show("This Opening Balance Transaction could not be processed.", _
                    "Error", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error _
                    )
            Else
                'this was a success so delete the saved opening balance
                '(if there was any)
                GlobalValues.CurrentEntity.OpeningBalanceSave = Nothing
                ' The saved draft is discarded only after Process succeeds. If posting fails, the
                ' draft stays available for the next visit.
                Controller.SaveCurrentEntity(False)

                MessageBox.Show("Opening Balances have been processed.", _
                    "Processed.", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information _
                    )
                'clear the form controls
                Utilities.ClearControls(tbcMain)
                Me.Close()
            End If
        Else
            'user did not choose to proceed - do nothing
        End If
    End Sub

    Private Function CreateLineItems() As ArrayList
        'creates the line items required by the transaction object
        'from the user entered information on the form controls
        'in a form that can be readily assigned to the tranaction object

        'iterate thru the controls in the respective tabs
        'Assets
        Dim Lines As New ArrayList

        Dim AssetLine As LoadOpeningBalanceLine
        Dim NewLineItem As LineItem

        For Each AssetLine In pnlAssets.Controls
            ' Hidden lines are skipped, as are lines with zero in both columns. The subtotal
            ' handlers also ignore lines with ShowDRCR off, so the balance check and the posted
            ' items cover the same lines.
            If AssetLine.ShowDRCR = False OrElse _
             (AssetLine.ctxDR.DecimalValue = Decimal.Zero AndAlso AssetLine.ctxCR.DecimalValue = Decimal.Zero) Then
                'do not create a line item if neither DR ior CR ctrls are visible
                'or the line items arent NOT visible and has no money in DR or CR
            Else
                ' When both columns on a line hold amounts, only the debit becomes a line item and
                ' the credit is not posted.
                If AssetLine.ctxDR.DecimalValue <> Decimal.Zero Then
                    NewLineItem = New LineItem(AssetLine.AccountNumber, _
                     AssetLine.ctxDR.DecimalValue, _
                     LineItemType.Debit, Nothing, "", "", _
                     False, False)

                Else
                    NewLineItem = New LineItem(AssetLine.AccountNumber, _
                     AssetLine.ctxCR.DecimalValue, _
                     LineItemType.Credit, Nothing, "", "", _
                     False, False)

                End If
                Lines.Add(NewLineItem)
            End If

        Next

        'Liabilities
        Dim LiabilityLine As LoadOpeningBalanceLine
        For Each LiabilityLine In pnlLiabilities.Controls
            If LiabilityLine.ShowDRCR = False OrElse _
             (LiabilityLine.ctxDR.DecimalValue = Decimal.Zero AndAlso LiabilityLine.ctxCR.DecimalValue = Decimal.Zero) Then
                'do not create a line item if neither DR ior CR ctrls are visible
                'or the line items arent NOT visible and has no money in DR or CR
            Else
                If LiabilityLine.ctxDR.DecimalValue <> Decimal.Zero Then
                    NewLineItem = New LineItem(LiabilityLine.AccountNumber, _
                    LiabilityLine.ctxDR.DecimalValue, _
                    LineItemType.Debit, Nothing, "", "", _
                    False, False)

                Else
                    NewLineItem = New LineItem(LiabilityLine.AccountNumber, _
                     LiabilityLine.ctxCR.DecimalValue, _
                     LineItemType.Credit, Nothing, "", "", _
                     False, False)


                End If
                Lines.Add(NewLineItem)
            End If
        Next

        'Equity
        Dim EquityLine As LoadOpeningBalanceLine
        For Each EquityLine In pnlEquity.Controls
            If EquityLine.ShowDRCR = False OrElse _
             (EquityLine.ctxDR.DecimalValue = Decimal.Zero AndAlso EquityLine.ctxCR.DecimalValue = Decimal.Zero) Then
                'do not create a line item if neither DR ior CR ctrls are visible
                'or the line items arent NOT visible and has no money in DR or CR
            Else
                If EquityLine.ctxDR.DecimalValue <> Decimal.Zero Then
                    NewLineItem = New LineItem(EquityLine.AccountNumber, _
                     EquityLine.ctxDR.DecimalValue, _
                     LineItemType.Debit, Nothing, "", "", _
                     False, False)

                Else
                    NewLineItem = New LineItem(EquityLine.AccountNumber, _
                     EquityLine.ctxCR.DecimalValue, _
                     LineItemType.Credit, Nothing, "", "", _
                     False, False)


                End If
                Lines.Add(NewLineItem)
            End If
        Next
        Return Lines
    End Function

    ''' <summary>
    ''' This affects asset lines only, and skips lines whose auto-calculate box is hidden.
    ''' </summary>
    Private Sub btnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckAll.Click
        Dim Line As LoadOpeningBalanceLine
        For Each Line In pnlAssets.Controls
            If Line.chkAutoCalculate.Visible = True Then
                Line.chkAutoCalculate.Checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' This affects asset lines only, and skips lines whose auto-calculate box is hidden.
    ''' </summary>
    Private Sub btnUncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUncheckAll.Click
        Dim Line As LoadOpeningBalanceLine
        For Each Line In pnlAssets.Controls
            If Line.chkAutoCalculate.Visible = True Then
                Line.chkAutoCalculate.Checked = False
            End If
        Next
    End Sub

    Protected Sub ListReadyHandler(ByVal argAsset As System.Collections.ArrayList, ByVal argLiability As System.Collections.ArrayList, ByVal argEquity As System.Collections.ArrayList)
        'call the listhandler through the delegate
        Dim d As New LHandler(AddressOf ListHandler)
        ' Loader events arrive off the UI thread, so the handler is posted to the form's thread.
        ' BeginInvoke returns without waiting, and it needs the form's handle to exist;
        ' CreateLists is only started from Load, after the handle is created.
        Me.BeginInvoke(d, New Object() {argAsset, argLiability, argEquity})
    End Sub

    ''' <summary>
    ''' Runs on the UI thread by way of BeginInvoke. Every loop over these panels casts each child
    ''' to LoadOpeningBalanceLine, so the panels must hold nothing else. Clearing them here removes
    ''' the placeholder label added in LoadAccountLines.
    ''' </summary>
    Private Sub ListHandler(ByVal argAssets As System.Collections.ArrayList, ByVal argLiability As System.Collections.ArrayList, ByVal argEquity As System.Collections.ArrayList)
        'remove the waiting label
        pnlAssets.Controls.Clear()
        pnlLiabilities.Controls.Clear()
        pnlEquity.Controls.Clear()

        'this is reached on the main thread - so we can add controls here
        'first add the asset line accounts
        Dim AssetLine As LoadOpeningBalanceLine
        Dim LiabilityLine As LoadOpeningBalanceLine
        Dim EquityLine As LoadOpeningBalanceLine
        For Each AssetLine In argAssets
            'add the event handlers for Textchanged events for DR and CR
            'these allow us to keep subtotals for each account type
            AddHandler AssetLine.ctxDR.TextChanged, AddressOf AssetDebitChanged
            AddHandler AssetLine.ctxCR.TextChanged, AddressOf AssetCreditChanged
            pnlAssets.Controls.Add(AssetLine)
        Next

        For Each LiabilityLine In argLiability
            AddHandler LiabilityLine.ctxDR.TextChanged, AddressOf LiabilityDebitChanged
            AddHandler LiabilityLine.ctxCR.TextChanged, AddressOf LiabilityCreditChanged
            pnlLiabilities.Controls.Add(LiabilityLine)
        Next

        'add the equity lines
        For Each EquityLine In argEquity
            AddHandler EquityLine.ctxDR.TextChanged, AddressOf EquityDebitChanged
            AddHandler EquityLine.ctxCR.TextChanged, AddressOf EquityCreditChanged
            pnlEquity.Controls.Add(EquityLine)
        Next


        'all finished
        Me.Cursor = Cursors.Arrow
        btnProcess.Enabled = True
        btnSave.Enabled = True
        btnCheckAll.Enabled = True
        btnUncheckAll.Enabled = True
        Button1.Enabled = True

        'check if there is a previously saved transaction and load it
        'if it is there
        LoadPreviouslySavedData()
    End Sub

    ''' <summary>
    ''' Saving does not check the date or whether the entry balances, so an unfinished or unbalanced
    ''' draft can be stored. The new save replaces any earlier one.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'create object of type OpeningBalanceSavedInfo
        Dim Saved As New OpeningBalanceSavedInfo

        'add date and memo to object
        Saved.SaveDate = dteDate.DateValue
        Saved.Memo = txtMemo.Text
        Saved.Accounts = New Hashtable

        'add accounts from the lines
        'iterate thru assets, liabilities and eqiuty tabs
        'and add to object
        Dim Line As LoadOpeningBalanceLine
        For Each Line In pnlAssets.Controls
            ' Uses the same skip rule as CreateLineItems. Hidden and all-zero lines are not saved,
            ' so they come back empty when reloaded.
            If Line.ShowDRCR = False OrElse _
                (Line.ctxDR.DecimalValue = Decimal.Zero AndAlso Line.ctxCR.DecimalValue = Decimal.Zero) Then
                'do not create a line item if neither DR ior CR ctrls are visible
                'or the line items arent NOT visible and has no money in DR or CR
            Else
                ' AddAccount takes the credit before the debit. Both values are stored, even when
                ' one of them is zero.
                Saved.AddAccount(Line.AccountNumber, Line.ctxCR.DecimalValue, Line.ctxDR.DecimalValue)
            End If

        Next

        For Each Line In pnlLiabilities.Controls
            If Line.ShowDRCR = False OrElse _
                (Line.ctxDR.DecimalValue = Decimal.Zero AndAlso Line.ctxCR.DecimalValue = Decimal.Zero) Then
                'do not create a line item if neither DR ior CR ctrls are visible
                'or the line items arent NOT visible and has no money in DR or CR
            Else
                Saved.AddAccount(Line.AccountNumber, Line.ctxCR.DecimalValue, Line.ctxDR.DecimalValue)
            End If

        Next

        For Each Line In pnlEquity.Controls
            If Line.ShowDRCR = False OrElse _
                (Line.ctxDR.DecimalValue = Decimal.Zero AndAlso Line.ctxCR.DecimalValue = Decimal.Zero) Then
                'do not create a line item if neither DR ior CR ctrls are visible
                'or the line items arent NOT visible and has no money in DR or CR
            Else
                Saved.AddAccount(Line.AccountNumber, Line.ctxCR.DecimalValue, Line.ctxDR.DecimalValue)
            End If
        Next

        'save this object to the GlobalValues.CurrentEntity.OpeningBalanceSave
        GlobalValues.CurrentEntity.OpeningBalanceSave = Saved
        Controller.SaveCurrentEntity(False)
        'inform user
        MessageBox.Show("Opening Balances data has been updated and saved." & ControlChars.CrLf & _
        "Please note: Opening Balances have not been processed. Saving will cause unprocessed data " & _
        "to load automatically upon next visit to this screen.", _
        "Save Opening Balances", _
         MessageBoxButtons.OK, _
         MessageBoxIcon.Asterisk)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'user wishes to delete any and all saved data
        'inform the user
        If MessageBox.Show("You are about to clear your saved data for opening balances." & ControlChars.CrLf & ControlChars.CrLf & _
         "Do you wish to clear the load opening balances screen?", _
         "Delete Saved Opening Balances", _
         MessageBoxButtons.YesNo, _
         MessageBoxIcon.Question _
         ) = Windows.Forms.DialogResult.Yes Then
            'clear the controls
            ClearLines()
        End If

        ' This runs whatever the answer above was; only the clearing of the lines depends on Yes.
        GlobalValues.CurrentEntity.OpeningBalanceSave = Nothing
        MessageBox.Show("Saved Opening Balance has been successfully deleted.", _
        "Delete Saved Opening Balance", _
         MessageBoxButtons.OK, _
         MessageBoxIcon.Information)
    End Sub

    Private Sub ClearLines()
        Dim Line As LoadOpeningBalanceLine
        For Each Line In pnlEquity.Controls
            Line.ctxCR.DecimalValue = Decimal.Zero
            Line.ctxDR.DecimalValue = Decimal.Zero
            Line.chkAutoCalculate.Checked = False
        Next
        For Each Line In pnlLiabilities.Controls
            Line.ctxCR.DecimalValue = Decimal.Zero
            Line.ctxDR.DecimalValue = Decimal.Zero
            Line.chkAutoCalculate.Checked = False
        Next
        For Each Line In pnlAssets.Controls
            Line.ctxCR.DecimalValue = Decimal.Zero
            Line.ctxDR.DecimalValue = Decimal.Zero
            Line.chkAutoCalculate.Checked = False
        Next
        ctxAssetDRTotal.DecimalValue = Decimal.Zero
        ctxAssetCRTotal.DecimalValue = Decimal.Zero
        ctxDRTotal.DecimalValue = Decimal.Zero
        ctxCRTotal.DecimalValue = Decimal.Zero

        txtMemo.Text = ""
        dteDate.DateValue = Nothing

    End Sub

    ''' <summary>
    ''' Each click opens a new, non-modal calculator window.
    ''' </summary>
    Private Sub lnkFXCalculator_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFXCalculator.LinkClicked
        Dim fxCalculator As New FrmForeignExchange
        fxCalculator.Show()
    End Sub
End Class
