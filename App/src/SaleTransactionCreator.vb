''' <summary>
''' Turns a SaleRecord into a balanced general journal Transaction. It debits the bank with the net
''' proceeds and debits any tax paid on the cost of sale. It credits each asset's account with units
''' sold times cost base and credits the asset class's taxable and non-taxable gain accounts. If the
''' totals are off by up to 0.02, the difference goes into the taxable gain line; otherwise it shows
''' a message and returns Nothing.
''' </summary>
<Serializable()> Public Class SaleTransactionCreator

    Public Shared Function CreateJournal(ByVal argSale As SaleRecord) As Transaction

        Dim objTrans As New Transaction
        With objTrans
            .DateCreated = Today
            ' The journal is dated on the sale date, while DateCreated records the day it was
            ' built.
            .DateMarked = argSale.SaleDate
            .IsProductOfReversal = False
            .Memo = "Sale of " & argSale.TotalNumberOfUnitsSold & " units of " & argSale.AssetCode & " on " & argSale.SaleDate.ToString("d", CurrentEntity.CultureInfo)
            .PaymentReceiptJournalType = "Sale"
            .Reversed = False
            .Type = TransactionType.GeneralJournal
            .AdditionalInfoType = AdditionalInfoType.AssetSale
        End With

        ' If BankAccountID matches no account, objAccount is Nothing and the next line throws.
        Dim objAccount As BankAccount = CurrentEntity.BankAccountCollection.GetObjectById(argSale.BankAccountID)

        'arrange to credit net sale amount into selected bank account
        Dim decNetCashAmount As Decimal = argSale.SalePricePerUnit * argSale.TotalNumberOfUnitsSold
        decNetCashAmount -= argSale.CostOfSaleExTax
        decNetCashAmount -= argSale.TotalTaxOnSale

        ' The net cash figure is rounded to 2 places here, while the asset credits are rounded one
        ' by one, which is where small imbalances come from.
        Dim lin1 As New LineItem(objAccount.GLAccountNumber, Decimal.Round(decNetCashAmount, 2), LineItemType.Debit, Nothing, "", "", False, False)
        objTrans.LineItems.Add(lin1)

        If argSale.TaxIDOnCostOfSale.Trim.Length > 0 Then
            Dim objTax As ConsumptionTax = CurrentEntity.ConsumptionTaxCollection.GetObjectById(argSale.TaxIDOnCostOfSale)
            If argSale.PaidTaxAmountOnCostOfSale <> 0 Then
                Dim linPaid As New LineItem(objTax.PaidAccountNumber, Decimal.Round(argSale.PaidTaxAmountOnCostOfSale, 2), LineItemType.Debit, Nothing, "", "", False, False)
                objTrans.LineItems.Add(linPaid)
            End If
        End If

        Dim objItem As SaleRecordInnerLine
        Dim lin2 As LineItem
        Dim colAssetIDs As New ArrayList

        Dim decTotalNonTaxable As Decimal = 0, decTotalTaxable As Decimal = 0

        For Each objItem In argSale.InnerLines
            ' Lines with no units sold contribute nothing, so their gain amounts are ignored even
            ' if nonzero.
            If objItem.NumberOfUnitsSold <> 0 Then
                Dim objAsset As Asset = CurrentEntity.AssetCollection.GetObjectById(objItem.AssetID)
                'credit the asset account
                lin2 = New LineItem(objAsset.AccountNumber, Decimal.Round(objItem.NumberOfUnitsSold * objItem.CostBase, 2), LineItemType.Credit, Nothing, "", "", False, False)
                objTrans.LineItems.Add(lin2)

                ' The collected asset IDs are attached to both gain lines.
                colAssetIDs.Add(objAsset.ID)
                decTotalTaxable += objItem.TaxableProfitLossAmount
                decTotalNonTaxable += objItem.NonTaxableProfitLossAmount
            End If

        Next

        Dim objAssetClass As AssetClass = CurrentEntity.AssetClassCollection.GetByTypeNumber(argSale.AssetClassNumber)

        'for total capgains to both taxable and non
        Dim lin4 As New LineItem(objAssetClass.CapitalGainTaxableAccountNumber, Decimal.Round(decTotalTaxable, 2), LineItemType.Credit, colAssetIDs, "", "", False, False)

        ' A zero taxable gain is not added, but the adjustment further down may still add lin4
        ' when the totals are off.
        If decTotalTaxable <> 0 Then objTrans.LineItems.Add(lin4)

        Dim lin3 As New LineItem(objAssetClass.CapitalGainNonTaxableAccountNumber, Decimal.Round(decTotalNonTaxable, 2), LineItemType.Credit, colAssetIDs, "", "", False, False)
        If decTotalNonTaxable <> 0 Then objTrans.LineItems.Add(lin3)

        'For rounding errors put into taxable cargins account

        If objTrans.IsBalanced = True Then
            Return objTrans
        Else
            Dim linupItem As LineItem
            Dim decDebitTotal As Decimal = 0, decCreditTotal As Decimal = 0, decVariance As Decimal


            ' Credit amounts go into decDebitTotal and debit amounts into decCreditTotal, so
            ' decVariance ends up as debits minus credits.
            For Each linupItem In objTrans.LineItems.Items
                Select Case linupItem.LineItemType
                    Case LineItemType.Credit
                        decDebitTotal += linupItem.Amount
                    Case LineItemType.Debit
                        decCreditTotal += linupItem.Amount
                End Select
            Next

            decVariance = decCreditTotal - decDebitTotal

            ' The threshold is inclusive; e.g. debits 235.00 and credits 234.99 give 0.01, lin4
            ' grows by 0.01 and the credits then match.
            If Convert.ToDouble(Math.Abs(decVariance)) <= 0.02 Then
                ' Removing lin4 before changing it and adding it back means it ends up in the list
                ' once, whether or not it was added earlier.
                objTrans.LineItems.Remove(lin4)
                lin4.Amount += decVariance
                objTrans.LineItems.Add(lin4)
            End If

            If objTrans.IsBalanced = True Then
                Return objTrans
            Else
                ' The caller receives Nothing, so it must check the result before posting.
                MessageBox.Show("failed: " & vbCrLf & vbCrLf & objTrans.FullDisplayString())
                Return Nothing
            End If
        End If
    End Function

End Class
