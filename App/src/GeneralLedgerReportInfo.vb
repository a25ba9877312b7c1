''' <summary>
''' Builds the dataset behind the account-structure report, with one row for each account of the
''' current entity in sorted order. Inactive accounts are included only on request. Each row carries
''' a numeric type group, a header label, S/D and A/I flags, the roll-to account number, an optional
''' balance as of today marked DR or CR, an income-only taxable flag and a tab-indented name. When a
''' progress form is passed, the method shows it and moves its bar from the bar's current value up
''' to 100.
''' </summary>
Public Class GeneralLedgerReportInfo

    Public Shared Function CreateDataSet( _
            ByVal argIncludeBalances As Boolean, _
            ByVal argIncludeInactive As Boolean, _
            Optional ByRef argProgress As FrmSimpleProgress = Nothing) As GeneralLedgerSet
        ' Method to populate the dataset required to run the Chart of Accounts Report.

        GlobalValues.CurrentEntity.AccountCollection.Sort()

        Dim accountsInOrder As ArrayList
        Dim oGLReportset As GeneralLedgerSet

        Dim increment As Decimal = 0
        Dim totalComplete As Decimal = 0

        Dim ThisAccount As Account

        If Not (argProgress Is Nothing) Then
            ' The percentage still remaining is spread across every account in the collection, not
            ' just the included ones. Math.Max avoids a division by zero when there are no
            ' accounts. Example: with the bar at 40 and 120 accounts, each included account adds
            ' 0.5.
            increment = CType((100 - argProgress._ProgressBar.Value) / Math.Max(GlobalValues.CurrentEntity.AccountCollection.Items.Count, 1), Decimal)
            totalComplete = CType(argProgress._ProgressBar.Value, Decimal)
            argProgress.lblMajorTask.Text = "Creating Account Structure Report"
            argProgress.Show()
        End If

        ' Get the raw data to build the report and populate a dataset with it.
        oGLReportset = New GeneralLedgerSet
        ' Works on a sorted copy of the items; the order comes from Account's own comparison.
        accountsInOrder = New ArrayList(GlobalValues.CurrentEntity.AccountCollection.Items)
        accountsInOrder.Sort()

        For Each ThisAccount In accountsInOrder
            ' Equivalent to Active OrElse argIncludeInactive, so inactive accounts are skipped
            ' unless they are asked for.
            If ThisAccount.Active OrElse (Not ThisAccount.Active AndAlso argIncludeInactive) Then
                If Not (argProgress Is Nothing) Then
                    argProgress.lblMinorTask.Text = "Account: " & ThisAccount.ToString
                End If

                ' Add a row to the data set for the account.
                Dim DSRow As DataRow
                DSRow = oGLReportset.Tables(0).NewRow
                ' Build a group # for the account.
                Select Case ThisAccount.Type
                    ' The numbers 1 to 5 fix the order of the report's type groups. A type outside
                    ' these five leaves "type" unset.
                    Case AccountType.Asset : DSRow("type") = 1
                    Case AccountType.Liability : DSRow("type") = 2
                    Case AccountType.Equity : DSRow("type") = 3
                    Case AccountType.Income : DSRow("type") = 4
                    Case AccountType.Expense : DSRow("type") = 5
                End Select
                ' Build a label for the section header corresponding to the Type group.
                DSRow("typedisplay") = System.Enum.GetName(GetType(AccountType), ThisAccount.Type) + " Accounts"
                ' Summary or detail account?
                DSRow("summarydetail") = IIf(ThisAccount.IsSummary, "S", "D")
                DSRow("activeinactive") = IIf(ThisAccount.Active, "A", "I")
                ' Populate the name of the corresponding collector account.
                DSRow("rollsto") = ThisAccount.RollToAccountNumber

                ' For Asset and Expense accounts a non-negative balance is shown as DR. For the
                ' other types it is shown as CR. A negative balance has its hyphens stripped and
                ' is shown on the opposite side, so a Liability at -250 appears as the formatted
                ' 250 followed by "DR".
                If argIncludeBalances Then
                    Dim accountBalance As Decimal = _
                        ThisAccount.BalanceOn(Today(), True)
                    Select Case ThisAccount.Type

                        Case AccountType.Asset, AccountType.Expense
                            If accountBalance >= 0 Then
                                DSRow("balance") = (Utilities.FormatAsLocalCurrency(accountBalance, 2) & " DR")
                            Else
                                DSRow("balance") = (Utilities.FormatAsLocalCurrency(accountBalance, 2).Replace("-", "") & " CR")
                            End If

                        Case Else
                            If accountBalance >= 0 Then
                                DSRow("balance") = (Utilities.FormatAsLocalCurrency(accountBalance, 2) & " CR")
                            Else
                                DSRow("balance") = (Utilities.FormatAsLocalCurrency(accountBalance, 2).Replace("-", "") & " DR")
                            End If

                    End Select
                Else
                    DSRow("balance") = ""
                End If

                ' Is this account taxable?
                If ThisAccount.Type = AccountType.Income Then
                    If ThisAccount.Taxable Then
                        DSRow("taxable") = "Y"
                    Else
                        DSRow("taxable") = "N"
                    End If
                End If
                Dim sPad As New Text.StringBuilder

                Dim n As Integer
                ' The loop runs Level + 1 times and adds seven tabs each time, so level 0 gets 7
                ' tabs and level 2 gets 21.
                For n = 0 To ThisAccount.Level
                    sPad.Append("" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "")
                Next

                DSRow("name") = sPad.ToString & ThisAccount.ToString


                ' Add the populated row to the data set.
                oGLReportset.Tables(0).Rows.Add(DSRow)

                ' Progress grows only for included accounts, so skipped inactive accounts leave
                ' the bar short of 100.
                totalComplete = totalComplete + increment

                ' Update the progress bar and refresh the UI.
                If Not (argProgress Is Nothing) Then
                    ' Convert.ToInt32 rounds the decimal total; for example 40.5 becomes 40,
                    ' because halves round to even.
                    argProgress._ProgressBar.Value = _
                        Convert.ToInt32(totalComplete)
                    argProgress.Refresh()
                End If

            End If

        Next
        ' Forces the bar to 100, which covers any shortfall from skipped accounts and from
        ' rounding.
        If Not (argProgress Is Nothing) Then
            argProgress._ProgressBar.Value = 100
            argProgress.Refresh()
        End If

        Return oGLReportset

    End Function
End Class
