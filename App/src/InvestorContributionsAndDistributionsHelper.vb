''' <summary>
''' Builds per-date totals of investor contributions and distributions for the current entity, then
''' sums those totals over any date range. InitialiseTable must be called first: it scans every
''' transaction in the entity, skips reversed ones, reversal products and those dated outside its
''' window, and adds each line item amount whose account's parent matches the account referenced as
''' "CONI-INV" or "DIST-INV". Until it runs, both tables are empty and every total is 0. The range
''' queries include both end dates, and the net figure is contributions minus distributions.
''' </summary>
Public Class InvestorContributionsAndDistributionsHelper

    Private hshContributions As Hashtable
    Private hshDistributions As Hashtable

    Sub New()
        hshContributions = New Hashtable
        hshDistributions = New Hashtable
    End Sub

    ''' <summary>
    ''' Both tables are replaced on each call, so figures from a previous window are discarded.
    ''' </summary>
    Public Sub InitialiseTable(ByVal argDateStart As Date, ByVal argDateEnd As Date)
        hshContributions = New Hashtable
        hshDistributions = New Hashtable

        Dim strContributionsAccountNumber As String = CStr(GlobalValues.CurrentEntity.AccountReferences("CONI-INV"))
        Dim strDistributionsAccountNumber As String = CStr(GlobalValues.CurrentEntity.AccountReferences("DIST-INV"))

        For Each t As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            'skip any reversed transactions and those outside the chosen period
            If t Is Nothing OrElse t.Reversed OrElse t.IsProductOfReversal OrElse t.DateMarked < argDateStart OrElse t.DateMarked > argDateEnd Then Continue For

            ' Each line item is checked on its own, so one transaction can add to both tables.
            For Each li As LineItem In t.LineItems.Items
                Dim a As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(li.AccountNumber)
                ' Line items whose account number is not found are ignored.
                If Not a Is Nothing Then

                    'Contributions
                    If a.ParentNumber.Equals(strContributionsAccountNumber) = True Then
                        ' Amounts are grouped by the transaction's DateMarked value and keep the
                        ' sign they were posted with; for example, 100 and 50 on the same date
                        ' give one entry of 150.
                        If hshContributions.Contains(t.DateMarked) = False Then
                            hshContributions.Add(t.DateMarked, li.Amount)
                        Else
                            Dim dec As Decimal = CDec(hshContributions(t.DateMarked))
                            hshContributions(t.DateMarked) = Decimal.Add(dec, li.Amount)
                        End If
                    End If

                    'Distributions
                    If a.ParentNumber.Equals(strDistributionsAccountNumber) = True Then
                        ' This check is independent of the one above, so a parent matching both
                        ' references adds the same amount to both tables.
                        If hshDistributions.Contains(t.DateMarked) = False Then
                            hshDistributions.Add(t.DateMarked, li.Amount)
                        Else
                            Dim dec As Decimal = CDec(hshDistributions(t.DateMarked))
                            hshDistributions(t.DateMarked) = Decimal.Add(dec, li.Amount)
                        End If
                    End If

                End If
            Next
        Next
    End Sub

    Public Function GetTotalContributionsBetween(ByVal argStartDate As Date, ByVal argEndDate As Date) As Decimal
        Dim decTotal As Decimal = 0
        For Each o As Object In hshContributions.Keys
            'skip entrys that are not in the chosen range
            Dim dte As Date = CType(o, Date)
            ' Both end dates are inclusive.
            If dte < argStartDate OrElse dte > argEndDate Then Continue For

            decTotal = Decimal.Add(decTotal, CDec(hshContributions(dte)))
        Next
        Return decTotal
    End Function
    Public Function GetTotalDistributionsBetween(ByVal argStartDate As Date, ByVal argEndDate As Date) As Decimal
        Dim decTotal As Decimal = 0
        For Each o As Object In hshDistributions.Keys
            'skip entrys that are not in the chosen range
            Dim dte As Date = CType(o, Date)
            If dte < argStartDate OrElse dte > argEndDate Then Continue For

            decTotal = Decimal.Add(decTotal, CDec(hshDistributions(dte)))
        Next
        Return decTotal
    End Function
    Public Function GetNetEffectOfInvestorContributionsAndDistributions(ByVal argStartDate As Date, ByVal argEndDate As Date) As Decimal
        ' For example, contributions of 1000 and distributions of 300 in the range give 700.
        Return Decimal.Subtract(GetTotalContributionsBetween(argStartDate, argEndDate), GetTotalDistributionsBetween(argStartDate, argEndDate))
    End Function

    ''' <summary>
    ''' Returns the table object itself, so changes by callers alter later totals; the next
    ''' InitialiseTable call replaces it, leaving earlier references on the old data.
    ''' </summary>
    Public Function GetFullContributionsTable() As Hashtable
        Return hshContributions
    End Function
    Public Function GetFullDistributionsTable() As Hashtable
        Return hshDistributions
    End Function

End Class
