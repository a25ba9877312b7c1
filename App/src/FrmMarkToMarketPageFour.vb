''' <summary>
''' Final wizard page. It builds the mark to market journal entry on load, and on Finish posts it
''' and saves the entity.
''' </summary>
Public Class FrmMarkToMarketPageFour

    Private objWizardController As WizardController
    Private objTransaction As Transaction
    Private objReferenceForm As FrmMarkToMarketPageThree
    Private objMarkToMarketRecord As MarkToMarketRecord
    Private blnContinue As Boolean = True
    Private objMarkToMarketToReverse As MarkToMarketRecord

#Region " Properties "

    Public Property WizardController() As WizardController
        Get
            Return Me.objWizardController
        End Get
        Set(ByVal Value As WizardController)
            Me.objWizardController = Value
        End Set
    End Property

#End Region

#Region "Events"

#Region " Button Events "
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Close the parent form with no other action
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        'Display the previous form
        Me.WizardController.Back(Me)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' False only when Load built no line items; Finish then just repeats the error and stays
        ' on this page.
        If blnContinue = True Then
            'Process the actual transaction
            If objTransaction.Process = True Then
                'Save down everything to SQL
                If objMarkToMarketToReverse Is Nothing = False Then
                    'Need to reverse the linked transaction that this mark to market corrects
                    Dim objRevMarkToMarket As MarkToMarketRecord
                    Dim objRevTransaction As Transaction

                    ' Looked up by ID so the reversal and the IsReversed flag land on the
                    ' instances held by the current entity, which the save below writes.
                    objRevMarkToMarket = GlobalValues.CurrentEntity.MarkToMarketCollection.GetObjectById(objMarkToMarketToReverse.ID)
                    objRevTransaction = GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(objRevMarkToMarket.TransactionID)

                    ' Runs only after the new entry has processed, so a failed entry leaves the
                    ' earlier revaluation unreversed.
                    objRevTransaction.Reverse(True)

                    'Save the reversed boolean value on the mark to market table
                    objRevMarkToMarket.IsReversed = True
                End If
                'Add the mark to market record to the current entity
                objMarkToMarketRecord.TransactionID = objTransaction.ID

                'Add the markToMarket record to the collection
                GlobalValues.CurrentEntity.MarkToMarketCollection.Add(objMarkToMarketRecord)
                ' One save after the reversal, flag and new record are all in place, so they are
                ' stored together.
                Controller.SaveCurrentEntity(False)

                MessageBox.Show("Mark to market successfully created.", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
                'Display the next form
                Me.WizardController.Next(Me)
            Else
                ' Nothing is added or saved on failure, but the wizard still moves on.
                MessageBox.Show("The transaction failed to process successfully. Mark to Market was not created.", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'Display the next form
                Me.WizardController.Next(Me)
            End If
        Else
            MessageBox.Show("There are no line items to process for this transaction therefore you cannot perform a mark to market. Please cancel the mark to market.", "Mark To Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub


#End Region

#Region " Form Events "
    Private Sub FrmMarkToMarketPageFour_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Cascade Help Setting
        Utilities.CascadeHelp(Me, "MarktoMarket.htm")
        ' The reference form must be page three; its record and reversal target feed everything
        ' below.
        Me.objReferenceForm = Me.WizardController.ReferenceForm
        objMarkToMarketRecord = Me.objReferenceForm.MarkToMarketRecord

        If Me.objReferenceForm.MarkToMarketToReverse Is Nothing = False Then
            'We need to unwind this mark to market
            Me.objMarkToMarketToReverse = Me.objReferenceForm.MarkToMarketToReverse
        End If

        'Begin the main code for processing this form.

        'Create the transaction
        Me.objTransaction = New Transaction

        With Me.objTransaction
            .DateCreated = System.DateTime.Today.Date
            ' Marked on the period end date, while DateCreated is today.
            .DateMarked = objMarkToMarketRecord.EndDate
            .Memo = "Mark To Market ending " & objMarkToMarketRecord.EndDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            .Type = TransactionType.GeneralJournal
            Me.objTransaction.AdditionalInfoType = AdditionalInfoType.MarkToMarket
        End With

        'Loop through all the lines that have a value
        Dim MarkToMarketLine As MarkToMarketAssetLine
        Dim objLineItem As LineItem
        For Each MarkToMarketLine In objMarkToMarketRecord.AssetLines
            'Find the gain/loss account number 
            Dim objAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(MarkToMarketLine.AssetClassNumber)
            ' Every inner line of one asset class debits this same account.
            Dim strAccount As String = objAssetClass.IncreaseInMarketValueAssetAccountNumber

            For Each InnerLine As MarkToMarketInnerLine In MarkToMarketLine.InnerLines
                ' Only exact zeros are skipped; a negative change goes in as a debit with a
                ' negative amount.
                If InnerLine.ChangeValue = 0 Then
                    'Ignore this line as there is no change value
                Else
                    'Add this line to the lineitemcollection for the transaction
                    objLineItem = New LineItem(strAccount, InnerLine.ChangeValue, LineItemType.Debit, Nothing, "", "", False, False)

                    Me.objTransaction.LineItems.Add(objLineItem)

                End If
            Next InnerLine
        Next MarkToMarketLine

        Dim strGainLossAccount As String
        Dim investorLine As MarkToMarketInvestorLine
        For Each investorLine In Me.objMarkToMarketRecord.InvestorLines
            If investorLine.Amount = 0 Then
                'Ignore this line as there is no change value
            Else
                'Create the credit into the investor's gain/loss capital account
                strGainLossAccount = CType(GlobalValues.CurrentEntity.AccountReferences("SHRPROF-INV"), String)
                strGainLossAccount &= "-" & investorLine.Investor.ID
                objLineItem = New LineItem(strGainLossAccount, investorLine.Amount, LineItemType.Credit, Nothing, "", "", False, False)

                Me.objTransaction.LineItems.Add(objLineItem)

            End If
        Next investorLine


        ' Empty when there are no lines or every change and amount is zero.
        If Me.objTransaction.LineItems.Items.Count > 0 Then
            'We can have transactions
            Me.lblTransactions.Text = objTransaction.FullDisplayString
        Else
            Me.lblTransactions.Text = "No Line Items to process"

            MessageBox.Show("There are no line items to process for this transaction therefore you cannot perform a mark to market. Please cancel the mark to market.", "Mark To Market", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Me.blnContinue = False
        End If
    End Sub

#End Region

#End Region

End Class
