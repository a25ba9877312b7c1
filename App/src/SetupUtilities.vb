''' <summary>
''' Builds the default setup of GlobalValues.CurrentEntity from CSV and XML files under
''' ManageInvestRegistry.FilesPath: accounts, consumption and income taxes, account references,
''' asset classes, allocation categories, exchanges, GICS codes, payment and receipt types, and
''' capital gain rules. Most loaders use the culture's folder when Controller.CultureHasDirectory
''' allows it, otherwise the default folder, then the entity-type subfolder. Rows come from
''' CSVLoader, are split on commas and are read by column position. Call order matters: income tax
''' schedules, asset classes, taxes, bank accounts and investor cards must exist before the account
''' builders that link to them, and the reference table must exist before AssignRolloverAccounts.
''' </summary>
<Serializable()> Public Class SetupUtilities

    Public Shared StrUserName As String = "priceuser"
    Public Shared StrPassword As String = "<PRICE_SERVICE_PASSWORD>"

    ''' <summary>
    ''' Loads defaultaccounts.csv and appends one Account per row, built by CreateAccount, to the
    ''' entity's AccountCollection. The optional progress bar advances by an equal share per row.
    ''' Only the flat accounts are built here; MakeDynamicAccounts later reads the same file to
    ''' build children, and several of its builders fetch these accounts as parents. Expense and
    ''' income rows that list schedules read IncomeTaxScheduleCollection, so the income tax loaders
    ''' must run first. The function always returns True; a bad row is reported by CreateAccount and
    ''' does not stop the loop.
    ''' </summary>
    Public Shared Function MakeDefaultAccounts(ByVal argCulture As System.Globalization.CultureInfo, Optional ByRef argProgressBar As System.Windows.Forms.ProgressBar = Nothing) As Boolean

        Dim accounts As ArrayList
        Dim inc As Decimal
        Dim account_string, csvFilePath As String

        'code to get default accounts localized  -------------------
        '-----------------------------------------------------------

        If Controller.CultureHasDirectory(argCulture) Then
            'load the defaults for that culture -------------------
            csvFilePath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultaccounts.csv"
        Else
            csvFilePath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultaccounts.csv"
        End If

        accounts = CSVLoader.LoadCSVFile(csvFilePath, "#")
        inc = 1
        If accounts.Count <> 0 Then
            ' Each row is worth 100 / count percent. With 8 rows inc is 12.5, and CInt rounds
            ' halves to even, so the bar goes 12, 24, 36 and on to 96 instead of 100, because each
            ' step rounds from the already rounded value. With zero rows inc stays 1 and the loop
            ' body never runs.
            inc = CDec("100") / accounts.Count
        End If

        For Each account_string In accounts
            GlobalValues.CurrentEntity.AccountCollection.Add(CreateAccount(account_string))
            ' The bar only moves while the new value stays within 100, so a bar that did not start
            ' at 0 stops advancing once a further step would pass the top.
            If (Not (argProgressBar Is Nothing)) AndAlso ((argProgressBar.Value + inc) <= 100) Then
                argProgressBar.Value = CInt(argProgressBar.Value + inc)
                argProgressBar.Refresh()
            End If

            ' DoEvents processes pending window messages so the setup screen repaints during long
            ' loads. It also lets other queued UI events run mid-loop while CurrentEntity is only
            ' partly built. Every loop in this class makes the same call.
            System.Windows.Forms.Application.DoEvents()

        Next

        Return True

    End Function

    ''' <summary>
    ''' Replaces the entity's consumption tax collection with one ConsumptionTax per row of
    ''' defaulttaxes.csv, each parsed by CreateTax. Run this before MakeDynamicAccounts, whose TAX
    ''' and TAXDOUBLE rows iterate this collection.
    ''' </summary>
    Public Shared Sub MakeDefaultTaxes(ByVal argCulture As System.Globalization.CultureInfo)

        Dim taxes As ArrayList
        Dim filepath, tax_string As String

        'load the defaults for that culture
        If Controller.CultureHasDirectory(argCulture) Then
            filepath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaulttaxes.csv"
        Else
            filepath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaulttaxes.csv"
        End If

        ' The new empty collection is installed before the file is read, so a load failure leaves
        ' the entity with no consumption taxes rather than the old set.
        GlobalValues.CurrentEntity.ConsumptionTaxCollection = New ConsumptionTaxCollection


        taxes = CSVLoader.LoadCSVFile(filepath, "#")

        For Each tax_string In taxes

            GlobalValues.CurrentEntity.ConsumptionTaxCollection.Add(CreateTax(tax_string))
            System.Windows.Forms.Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' Builds one IncomeTaxSchedule per non-empty file found in each immediate subfolder of the
    ''' culture and entity-type folder, and fills it with one IncomeTax per row through
    ''' CreateIncomeTax. Files directly in the base folder are not read, and deeper folders are not
    ''' searched. GetDirectories throws if the base folder does not exist.
    ''' </summary>
    Public Shared Sub MakeDefaultIncomeTaxes(ByVal argCulture As System.Globalization.CultureInfo)

        Dim IncomeTaxes As ArrayList
        Dim taxes_string As String
        Dim CountryFilePath, BaseIncTaxFilePath As String
        Dim IncomeTaxCountryFolder, IncomeTaxFile, IncomeTaxPhaseName, IncomeTaxType As String
        Dim IncometaxesCollectionForCountry As IncomeTaxSchedule

        'Create a blank object of IncomeTaxSchedule and for each income tax object defined in the country folder
        'create a IncomeTaxes Collection of this object

        'load the defaults for that culture
        If Controller.CultureHasDirectory(argCulture) Then
            BaseIncTaxFilePath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType

        Else
            BaseIncTaxFilePath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType

        End If


        ' Replaced before scanning, so schedules from an earlier call are dropped. CreateAccount
        ' later matches account rows against the schedules loaded here.
        GlobalValues.CurrentEntity.IncomeTaxScheduleCollection = New IncomeTaxScheduleCollection

        'CountryFiles holds the array of all country folders
        Dim CountryFiles As String() = System.IO.Directory.GetDirectories(BaseIncTaxFilePath)
        For Each CountryFilePath In CountryFiles

            ' Every file in the folder is loaded, whatever its extension.
            Dim SubFiles As String() = System.IO.Directory.GetFiles(CountryFilePath)

            For Each IncomeTaxFilePath As String In SubFiles

                IncomeTaxes = CSVLoader.LoadCSVFile(IncomeTaxFilePath, "#")

                ' An empty file yields no schedule at all.
                If IncomeTaxes.Count > 0 Then
                    'get country folder name
                    IncomeTaxCountryFolder = IncomeTaxFilePath.Replace(".csv", "")
                    ' Name and phase come from the file name, split around its last hyphen. For
                    ' ...\Federal Income Taxes-1001.csv, dropping .csv, cutting at the last hyphen
                    ' and keeping the text after the last slash gives Federal Income Taxes, and
                    ' the text after the hyphen gives 1001. A path with no hyphen makes
                    ' LastIndexOf return -1, and Remove then throws.
                    IncomeTaxFile = IncomeTaxCountryFolder.Remove(IncomeTaxCountryFolder.LastIndexOf("-"))
                    IncomeTaxFile = IncomeTaxFile.Substring(IncomeTaxFile.LastIndexOfAny("\/".ToCharArray) + 1)
                    IncomeTaxPhaseName = IncomeTaxCountryFolder.Substring(IncomeTaxCountryFolder.LastIndexOf("-") + 1)
                    ' The constructor takes the phase text first and the schedule name second.
                    IncometaxesCollectionForCountry = New IncomeTaxSchedule(IncomeTaxPhaseName, IncomeTaxFile)

                    'create income tax of each country folder and add it to IncomeTaxSchedule
                    For Each taxes_string In IncomeTaxes
                        IncometaxesCollectionForCountry.IncomeTaxes.Add(CreateIncomeTax(taxes_string))
                    Next
                    'add IncomeTaxSchedule to IncomeTaxScheduleCollection
                    GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Add(IncometaxesCollectionForCountry)
                    System.Windows.Forms.Application.DoEvents()
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' US form of MakeDefaultTaxes. CSVLoader.LoadCSVHashUSTaxFile reads the whole defaulttaxes.csv
    ''' into a Hashtable, and only the entry whose key equals ArgState becomes a ConsumptionTax. A
    ''' state not present in the file leaves the collection empty.
    ''' </summary>
    Public Shared Sub MakeDefaultUSTaxes(ByVal argCulture As System.Globalization.CultureInfo, ByVal ArgState As String)

        Dim taxes As Hashtable
        Dim filepath As String
        Dim tax_string As String

        filepath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaulttaxes.csv"

        'load the defaults for that culture
        If Controller.CultureHasDirectory(argCulture) Then
            filepath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaulttaxes.csv"
        Else
            filepath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaulttaxes.csv"
        End If


        ' Reset before the lookup, so this call yields at most one tax.
        GlobalValues.CurrentEntity.ConsumptionTaxCollection = New ConsumptionTaxCollection

        taxes = New Hashtable

        taxes = CSVLoader.LoadCSVHashUSTaxFile(filepath, "#")

        If taxes.ContainsKey(ArgState) Then
            ' The stored value is turned back into text and parsed by CreateUSTax, which does not
            ' read column 0.
            tax_string = taxes.Item(ArgState).ToString
            GlobalValues.CurrentEntity.ConsumptionTaxCollection.Add(CreateUSTax(tax_string))
            System.Windows.Forms.Application.DoEvents()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the income tax schedules from three sources, in this order: the federal file, every
    ''' file in the subfolder named by ArgState, then the capital gains file. MakeUSTaxSchedule
    ''' turns each file into a schedule. Unlike the other loaders this one never falls back to the
    ''' default folder, so the culture needs its own folder. A missing file or state folder is
    ''' skipped without error, giving an empty or partial collection.
    ''' </summary>
    Public Shared Sub MakeDefaultUSIncomeTaxes(ByVal argCulture As System.Globalization.CultureInfo, ByVal ArgState As String)


        Dim ObjFile As System.IO.StreamReader
        Dim BaseFileName, StateFileName, FedIncBaseFileName, CapGainBaseFileName, IncomeTaxFile As String


        BaseFileName = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType

        'load InComeTaxschedule Collection Object with Empty Schedule
        GlobalValues.CurrentEntity.IncomeTaxScheduleCollection = New IncomeTaxScheduleCollection

        ' By the naming rule in MakeUSTaxSchedule this becomes a schedule named Federal Income
        ' Taxes with phase 1001.
        FedIncBaseFileName = BaseFileName & "\Federal Income Taxes-1001.csv"

        If System.IO.File.Exists(FedIncBaseFileName) Then

            MakeUSTaxSchedule(FedIncBaseFileName)

        End If

        StateFileName = BaseFileName & "\" & ArgState

        If System.IO.Directory.Exists(StateFileName) Then

            ' Directory.GetFiles does not promise an order, so the order of the state schedules
            ' depends on the file system.
            Dim ArrSubFiles As ArrayList = New ArrayList(System.IO.Directory.GetFiles(StateFileName))

            If ArrSubFiles.Count > 0 Then
                For Each IncomeTaxFile In ArrSubFiles

                    MakeUSTaxSchedule(IncomeTaxFile)

                Next

            End If

        End If


        ' This becomes Capital Gains Tax with phase 1003 and is always added last.
        CapGainBaseFileName = BaseFileName & "\Capital Gains Tax-1003.csv"

        If System.IO.File.Exists(CapGainBaseFileName) Then

            MakeUSTaxSchedule(CapGainBaseFileName)

        End If

    End Sub

    ''' <summary>
    ''' Loads one income tax file into a new IncomeTaxSchedule and appends it to the entity's
    ''' collection. The name and phase are parsed exactly as in MakeDefaultIncomeTaxes, so the file
    ''' name must contain a hyphen before the phase text. Empty files add nothing. The collection
    ''' must already exist, and MakeDefaultUSIncomeTaxes creates it before calling here.
    ''' </summary>
    Public Shared Sub MakeUSTaxSchedule(ByVal ArgTaxFile As String)
        Dim arrlst As ArrayList
        Dim inctaxstring, CountryFolder, IncomeTaxPhase, IncomeTaxFileName As String
        Dim Schedule As IncomeTaxSchedule

        arrlst = CSVLoader.LoadCSVFile(ArgTaxFile, "#")

        If arrlst.Count > 0 Then
            'get country folder name
            CountryFolder = ArgTaxFile.Replace(".csv", "")
            IncomeTaxFileName = CountryFolder.Remove(CountryFolder.LastIndexOf("-"))
            IncomeTaxFileName = IncomeTaxFileName.Substring(IncomeTaxFileName.LastIndexOfAny("\/".ToCharArray) + 1)
            IncomeTaxPhase = CountryFolder.Substring(CountryFolder.LastIndexOf("-") + 1)
            Schedule = New IncomeTaxSchedule(IncomeTaxPhase, IncomeTaxFileName)

            'create income tax of each country folder and add it to IncomeTaxSchedule
            For Each inctaxstring In arrlst
                Schedule.IncomeTaxes.Add(CreateIncomeTax(inctaxstring))
            Next
            'add IncomeTaxSchedule to IncomeTaxScheduleCollection
            GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Add(Schedule)
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub


    ''' <summary>
    ''' Replaces AccountReferences with a Hashtable that maps the first column of each row to the
    ''' second, both trimmed. AssignRolloverAccounts later reads the PRFLOSS entry. Hashtable.Add
    ''' throws ArgumentException on a repeated key, and a row without a comma throws
    ''' IndexOutOfRangeException on the second column. Either error stops the load, and the rows
    ''' read before it are kept.
    ''' </summary>
    Public Shared Sub MakeDefaultAccountReferenceTable(ByVal argCulture As System.Globalization.CultureInfo)

        Dim accounts As ArrayList
        Dim account_ref_string, Amount1, Amount2, csvFilePath As String

        'code to get default accounts localized  -------------------
        '-----------------------------------------------------------
        If Controller.CultureHasDirectory(argCulture) Then
            'load the defaults for that culture -------------------
            csvFilePath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultaccountreferencetable.csv"
        Else
            csvFilePath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultaccountreferencetable.csv"
        End If

        GlobalValues.CurrentEntity.AccountReferences = New Hashtable

        accounts = CSVLoader.LoadCSVFile(csvFilePath, "#")

        For Each account_ref_string In accounts
            ' Columns after the second are ignored, and the row is split once for each column
            ' read.
            Amount1 = account_ref_string.Split(",".ToCharArray)(0).Trim
            Amount2 = account_ref_string.Split(",".ToCharArray)(1).Trim

            GlobalValues.CurrentEntity.AccountReferences.Add(Amount1, Amount2)

            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Appends one AssetClass per row of defaultassetclasses.csv to the existing
    ''' AssetClassCollection, which is not cleared first. Column 0 is the class number and column 1
    ''' its name. The number decides the class type. The name UNDEFINED, in any case and trimmed,
    ''' marks the class as undefined, which later makes its generated accounts inactive.
    ''' </summary>
    Public Shared Sub MakeDefaultAssetClasses(ByVal argCulture As System.Globalization.CultureInfo)

        Dim assetclasses As ArrayList
        Dim classes As ArrayList
        Dim assetclassstring, csvFilePath As String
        Dim assetnum As Decimal
        Dim assetclasstype As AssetClassType
        Dim assetClass As AssetClass

        'code to get default assetclasses localized  -------------------
        '--------------------------------------------------------------

        If Controller.CultureHasDirectory(argCulture) Then
            'load the defaults for that culture -------------------
            csvFilePath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultassetclasses.csv"
        Else
            csvFilePath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultassetclasses.csv"
        End If

        assetclasses = CSVLoader.LoadCSVFile(csvFilePath, "#")

        For Each assetclassstring In assetclasses

            classes = New ArrayList(assetclassstring.Split(",".ToCharArray))
            ' CDec parses with the current culture, and a non-numeric first column throws and ends
            ' the load.
            assetnum = CDec(classes(0))

            ' The bands are 501 to 1000 for StandardFinancial, 1 to 500 for Physical, and anything
            ' else for Cash. So 750 is StandardFinancial, 12 is Physical, and 0, 1001 or 500.5 all
            ' become Cash. AddPhysicalClassAccounts selects the same 1 to 500 band, and
            ' AddAssetClassAccounts skips numbers of 0 or below.
            If (assetnum >= 501 And assetnum <= 1000) Then
                assetclasstype = AssetClassType.StandardFinancial
            ElseIf (assetnum >= 1 And assetnum <= 500) Then
                assetclasstype = AssetClassType.Physical
            Else
                assetclasstype = AssetClassType.Cash
            End If

            ' create assettype acc to criteria
            assetClass = New AssetClass(CStr(classes(0)).Trim, CStr(classes(1)).Trim, CStr(classes(1)).Trim.ToUpper.Equals("UNDEFINED"), "0", assetclasstype)

            GlobalValues.CurrentEntity.AssetClassCollection.Add(assetClass)

            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Replaces AssetAllocationTable with one AssetAllocationUnit per row. Only the first column is
    ''' used as the category, and every unit starts at zero.
    ''' </summary>
    Public Shared Sub MakeDefaultAssetAllocationCategories(ByVal argCulture As System.Globalization.CultureInfo)

        Dim assetallocations As ArrayList
        Dim allocations As ArrayList
        Dim assetallocationstring, csvFilePath As String

        'code to get default allocation categories localized  -------------------
        '--------------------------------------------------------------


        If Controller.CultureHasDirectory(argCulture) Then
            'load the defaults for that culture -------------------
            csvFilePath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultallocationcategories.csv"
        Else
            csvFilePath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultallocationcategories.csv"
        End If

        GlobalValues.CurrentEntity.AssetAllocationTable = New AssetAllocationTable

        assetallocations = CSVLoader.LoadCSVFile(csvFilePath, "#")

        For Each assetallocationstring In assetallocations

            allocations = New ArrayList(assetallocationstring.Split(",".ToCharArray))
            GlobalValues.CurrentEntity.AssetAllocationTable.Add(New AssetAllocationUnit(CStr(allocations(0)), CDec(0)))

            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub


    ''' <summary>
    ''' Appends one Exchange per row of defaultexchanges.csv, read from the root of FilesPath.
    ''' argCulture is not used, so every culture and entity type gets the same list. Each row needs
    ''' at least four comma-separated fields, and a comma is passed as the last constructor
    ''' argument.
    ''' </summary>
    Public Shared Sub MakeDefaultExchanges(ByVal argCulture As System.Globalization.CultureInfo)

        Dim exchanges As ArrayList
        Dim exchstrings As ArrayList
        Dim exchangestring, csvFilePath As String
        Dim exch As Exchange


        'load the defaults -------------------
        csvFilePath = ManageInvestRegistry.FilesPath & "\defaultexchanges.csv"

        exchanges = CSVLoader.LoadCSVFile(csvFilePath, "#")

        For Each exchangestring In exchanges

            exchstrings = New ArrayList(exchangestring.Split(",".ToCharArray))
            exch = New Exchange(CStr(exchstrings(0)), CStr(exchstrings(1)), CStr(exchstrings(2)), _
                                                CStr(exchstrings(3)), "," _
                                               )
            GlobalValues.CurrentEntity.ExchangeCollection.Add(exch)

            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub


    ''' <summary>
    ''' Builds one top-level Account from a defaultaccounts.csv row. Column 0 is the number, 1 the
    ''' name, 2 the type, 3 the parent number, 5 the expense deduction percentage, and 6 either the
    ''' literal FALSE or a hyphen-separated list of schedule reference numbers. Column 4 is read
    ''' only by MakeDynamicAccounts. Any exception, including an unknown type or a short row, is
    ''' shown in a message box and the function returns Nothing, which MakeDefaultAccounts still
    ''' passes to Add.
    ''' </summary>
    Private Shared Function CreateAccount(ByVal argString As String) As Account

        Dim accstrings As ArrayList
        Dim acc As Account
        Dim acct As AccountType
        Dim testaccount, testaccount1 As Account
        Dim taxjur As String
        Dim tempList As ArrayList

        accstrings = New ArrayList(argString.Split(",".ToCharArray))

        Try
            ' The type text is trimmed and upper-cased, so Asset, asset and ASSET all match; any
            ' other text throws into the Catch below.
            Select Case CStr(accstrings(2)).Trim.ToUpper
                Case "ASSET"
                    acct = AccountType.Asset
                Case "LIABILITY"
                    acct = AccountType.Liability
                Case "EQUITY"
                    acct = AccountType.Equity
                Case "INCOME"
                    acct = AccountType.Income
                Case "EXPENSE"
                    acct = AccountType.Expense
                Case Else
                    Throw New System.Exception(CStr(accstrings(2)).Trim.ToUpper & " for account number " & CStr(accstrings(0)) & " is not a valid account type.")
            End Select

            ' Number and name are trimmed; the other constructor arguments are the same for every
            ' default account.
            acc = New Account(accstrings(0).ToString.Trim, "", accstrings(1).ToString.Trim, _
                acct, False, Nothing, Nothing, Nothing, Nothing, True, False)
            acc.ParentNumber = CStr(accstrings(3)).Trim

            If acct = AccountType.Expense Then
                ' Only expense rows read column 5, and CDec throws on blank or non-numeric text.
                acc.PercentageDeduction = CDec(accstrings(5))
                ' The FALSE test is exact and untrimmed, so False, or FALSE with spaces around it,
                ' is treated as a schedule list.
                If Not CStr(accstrings(6)).Equals("FALSE") Then

                    taxjur = CStr(accstrings(6))
                    ' A value such as 1001-1003 splits into 1001 and 1003. Each schedule whose
                    ' IncomeTaxScheduleRefNo is in that list has its ID added once, and the list
                    ' is created on the first match. Reference numbers with no loaded schedule are
                    ' ignored.
                    tempList = New ArrayList(taxjur.Split("-".ToCharArray))

                    For Each IncomeTaxSchedule As IncomeTaxSchedule In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items

                        If tempList.Contains(IncomeTaxSchedule.IncomeTaxScheduleRefNo) Then
                            If Not acc.IncomeTaxSchedules Is Nothing Then
                                If Not acc.IncomeTaxSchedules.Contains(IncomeTaxSchedule.ID) Then acc.IncomeTaxSchedules.Add(IncomeTaxSchedule.ID)
                            Else
                                acc.IncomeTaxSchedules = New ArrayList
                                If Not acc.IncomeTaxSchedules.Contains(IncomeTaxSchedule.ID) Then acc.IncomeTaxSchedules.Add(IncomeTaxSchedule.ID)
                            End If
                        End If

                    Next
                End If
            End If

            ' Income rows repeat the schedule linking and are the only rows marked Taxable, and
            ' only when column 6 is not FALSE. Expense rows keep their schedules but end up with
            ' Taxable False through the outer Else.
            If acct = AccountType.Income Then

                If Not CStr(accstrings(6)).Equals("FALSE") Then

                    acc.Taxable = True

                    taxjur = CStr(accstrings(6))
                    tempList = New ArrayList(taxjur.Split("-".ToCharArray))

                    For Each IncomeTaxSchedule As IncomeTaxSchedule In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items

                        If tempList.Contains(IncomeTaxSchedule.IncomeTaxScheduleRefNo) Then
                            If Not acc.IncomeTaxSchedules Is Nothing Then
                                If Not acc.IncomeTaxSchedules.Contains(IncomeTaxSchedule.ID) Then acc.IncomeTaxSchedules.Add(IncomeTaxSchedule.ID)
                            Else
                                acc.IncomeTaxSchedules = New ArrayList
                                If Not acc.IncomeTaxSchedules.Contains(IncomeTaxSchedule.ID) Then acc.IncomeTaxSchedules.Add(IncomeTaxSchedule.ID)
                            End If
                        End If

                    Next
                Else
                    acc.Taxable = False
                End If

            Else
                acc.Taxable = False
            End If


            Return acc


        Catch ex As System.Exception
            MessageBox.Show("Account number: " + CStr(accstrings(0)) + " has caused an Exception" + vbNewLine + vbNewLine + ex.ToString)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Second pass over defaultaccounts.csv that builds child accounts according to column 4, the
    ''' repeat type: one per investor card, asset class, physical or financial class, bank account,
    ''' or distinct tax code. The BASE variants also write each new number back onto its class. Run
    ''' it after MakeDefaultAccounts and after the classes, cards, bank accounts and taxes it
    ''' enumerates exist. An unknown repeat type only shows a message, but an invalid account type
    ''' throws out of this method.
    ''' </summary>
    Public Shared Sub MakeDynamicAccounts(ByVal argCulture As System.Globalization.CultureInfo, Optional ByRef argProgressBar As System.Windows.Forms.ProgressBar = Nothing, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing)

        Dim accountstrings As ArrayList
        Dim strings As ArrayList
        Dim acc_string As String
        Dim testaccount As Account
        Dim inc As Decimal
        Dim repeat As String

        Dim csvFilePath As String
        'code to get default accounts localized  -------------------
        '-----------------------------------------------------------

        If Controller.CultureHasDirectory(argCulture) Then
            'load the defaults for that culture -------------------
            csvFilePath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultaccounts.csv"
        Else
            csvFilePath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultaccounts.csv"
        End If

        accountstrings = CSVLoader.LoadCSVFile(csvFilePath, "#")

        inc = CDec("1")

        If accountstrings.Count <> 0 Then
            ' This uses the same per-row share as MakeDefaultAccounts; with 3 rows inc is 33.33,
            ' and the bar shows 33, 66, 99.
            inc = CDec("100") / accountstrings.Count
        End If

        For Each acc_string In accountstrings

            strings = New ArrayList(acc_string.Split(",".ToCharArray))

            ' Column 4 is trimmed and upper-cased before matching, and a row with fewer than five
            ' fields throws here.
            repeat = CStr(strings(4)).Trim.ToUpper

            Select Case repeat

                Case "INVESTOR"
                    AddInvestorAccounts(acc_string, argInfoLabel)

                Case "ASSETCLASS"
                    AddAssetClassAccounts(acc_string, argInfoLabel)

                Case "PHYSICALCLASS"
                    AddPhysicalClassAccounts(acc_string, argInfoLabel)

                Case "FINANCIALCLASS"
                    AddFinancialClassAccounts(acc_string, argInfoLabel)

                Case "PHYSICALCLASSBASE"
                    AddPhysicalClassAccounts(acc_string, argInfoLabel, True)

                Case "FINANCIALCLASSBASE"
                    AddFinancialClassAccounts(acc_string, argInfoLabel, True)

                Case "BANK"
                    AddGLBankAccounts(acc_string, argInfoLabel)

                ' DEBTOR rows, like NONE rows below, are accepted and create nothing in this pass.
                Case "DEBTOR"

                Case "TAX"
                    AddTaxAccounts(acc_string, argInfoLabel)

                Case "TAXDOUBLE"
                    AddTaxDoubleAccounts(acc_string, argInfoLabel)

                Case "NONE"

                Case Else
                    MessageBox.Show("Invalid repeat type: " + CStr(strings(4)).Trim.ToUpper + " on account number : " + CStr(strings(0)).Trim)

            End Select

            If (Not (argProgressBar Is Nothing)) AndAlso ((argProgressBar.Value + inc) <= 100) Then
                argProgressBar.Value = CInt(argProgressBar.Value + inc)
                argProgressBar.Refresh()
                System.Windows.Forms.Application.DoEvents()
            End If
            System.Windows.Forms.Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' Adds one child of the row's account for each asset class numbered above zero. Its number is
    ''' the row number plus the class number, so row 40000 and class 12 give 40012. The name is the
    ''' row name, a dash and the class name. The account is inactive for undefined classes, copies
    ''' the parent's schedule IDs when it is income or expense, and is Taxable unless column 6 is
    ''' exactly FALSE.
    ''' </summary>
    Private Shared Sub AddAssetClassAccounts(ByVal argString As String, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing)

        Dim assetclasses As ArrayList
        Dim acc_strings As ArrayList
        Dim assetclass, parentacc As Account
        Dim type As AccountType
        Dim assetclassSortable As ArrayList
        Dim assetclassnum As Integer

        assetclassSortable = New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        ' ArrayList.Sort uses the default comparer, which needs AssetClass to be comparable, and
        ' it fixes the order in which accounts are added.
        assetclassSortable.Sort()

        For Each ass As AssetClass In assetclassSortable

            If CDec(ass.Number) > 0 Then

                ' The row is split again and its type parsed again for every class, giving the
                ' same result each time.
                acc_strings = New ArrayList(argString.Split(",".ToCharArray))

                Select Case CStr(acc_strings(2)).Trim.ToUpper
                    Case "ASSET"
                        type = AccountType.Asset
                    Case "LIABILITY"
                        type = AccountType.Liability
                    Case "EQUITY"
                        type = AccountType.Equity
                    Case "INCOME"
                        type = AccountType.Income
                    Case "EXPENSE"
                        type = AccountType.Expense
                    Case Else
                        Throw New System.Exception(CStr(acc_strings(2)).Trim.ToUpper & " for account number " & CStr(acc_strings(0)) & " is not a valid account type.")
                End Select
                Console.WriteLine(CStr(acc_strings(0)).Trim)
                assetclassnum = CInt(CStr(acc_strings(0)).Trim) + CInt(ass.Number)
                assetclass = New Account(assetclassnum.ToString, "", CStr(acc_strings(1)).Trim & " - " _
                     & ass.Name, type, False, Nothing, Nothing, Nothing, Nothing, True, False)
                assetclass.Active = Not ass.Undefined
                assetclass.ParentNumber = CStr(acc_strings(0)).Trim
                ' The parent must already be in AccountCollection, because its IncomeTaxSchedules
                ' list is read straight away.
                parentacc = GlobalValues.CurrentEntity.AccountCollection.GetAccount(assetclass.ParentNumber)
                If Not parentacc.IncomeTaxSchedules Is Nothing Then
                    If assetclass.Type = AccountType.Income OrElse assetclass.Type = AccountType.Expense Then
                        assetclass.IncomeTaxSchedules = New ArrayList
                        ' A new list is filled from the parent's list, so later changes to the
                        ' parent's list do not reach the child.
                        assetclass.IncomeTaxSchedules.AddRange(parentacc.IncomeTaxSchedules)
                    End If
                End If

                If CStr(acc_strings(6)).Equals("FALSE") Then
                    assetclass.Taxable = False
                Else
                    assetclass.Taxable = True
                End If

                If Not argInfoLabel Is Nothing Then
                    argInfoLabel.Text = "Creating Account: " & vbNewLine & assetclass.ToString
                End If
                GlobalValues.CurrentEntity.AccountCollection.Add(assetclass)
            End If

            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Adds one child for each asset class numbered 1 to 500. Numbers follow a running count, not
    ''' the class number: with classes 3, 7 and 12 and row 15000, the accounts are 15001, 15002 and
    ''' 15003, in sorted class order. The count restarts on each call, so PHYSICALCLASS and
    ''' PHYSICALCLASSBASE rows each start from 1. When argIsMain is set, each class stores its new
    ''' account number in GLAccountNumber.
    ''' </summary>
    Private Shared Sub AddPhysicalClassAccounts(ByVal argString As String, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing, Optional ByVal argIsMain As Boolean = False)

        Dim count As Integer = 0
        Dim assetclasses As ArrayList
        Dim acc_strings As ArrayList
        Dim assetclass, parentacc As Account
        Dim type As AccountType
        Dim assetclassSortable As ArrayList
        Dim assetclassnum As Integer

        assetclassSortable = New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        assetclassSortable.Sort()

        For Each ass As AssetClass In assetclassSortable

            If CDec(ass.Number) <= 500 AndAlso CDec(ass.Number) > 0 Then

                count += 1

                acc_strings = New ArrayList(argString.Split(",".ToCharArray))

                Select Case CStr(acc_strings(2)).Trim.ToUpper
                    Case "ASSET"
                        type = AccountType.Asset
                    Case "LIABILITY"
                        type = AccountType.Liability
                    Case "EQUITY"
                        type = AccountType.Equity
                    Case "INCOME"
                        type = AccountType.Income
                    Case "EXPENSE"
                        type = AccountType.Expense
                    Case Else
                        Throw New System.Exception(CStr(acc_strings(2)).Trim.ToUpper & " for account number " & CStr(acc_strings(0)) & " is not a valid account type.")
                End Select

                assetclassnum = CInt(CStr(acc_strings(0)).Trim) + count
                assetclass = New Account(assetclassnum.ToString, "", CStr(acc_strings(1)).Trim & " - " _
                    & ass.Name, type, False, Nothing, Nothing, Nothing, Nothing, True, False)
                assetclass.Active = Not ass.Undefined
                ' No parent lookup is made here, so these accounts receive no income tax
                ' schedules.
                assetclass.ParentNumber = CStr(acc_strings(0)).Trim
                ' Unlike the other builders, column 6 is converted straight to Boolean, so it must
                ' read True or False in any case, or be a number. A schedule list such as
                ' 1001-1003 throws InvalidCastException.
                assetclass.Taxable = CType(CStr(acc_strings(6)), Boolean)

                If Not argInfoLabel Is Nothing Then
                    argInfoLabel.Text = "Creating Account: " & vbNewLine & assetclass.ToString
                End If
                GlobalValues.CurrentEntity.AccountCollection.Add(assetclass)

                If argIsMain Then
                    ass.GLAccountNumber = assetclass.Number
                End If
            End If


            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Uses the same numbering and Taxable rule as AddPhysicalClassAccounts, but selects the
    ''' classes whose IsFinancial is true. The count starts at zero and is raised before use, so the
    ''' first account is the row number plus one. argIsMain again stores each new number on its
    ''' class.
    ''' </summary>
    Private Shared Sub AddFinancialClassAccounts(ByVal argString As String, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing, Optional ByVal argIsMain As Boolean = False)

        Dim count As Integer
        Dim assetclasses As ArrayList
        Dim acc_strings As ArrayList
        Dim assetclass, parentacc As Account
        Dim type As AccountType
        Dim assetclassSortable As ArrayList
        Dim posn As Decimal
        Dim assetclassNum As Integer

        assetclassSortable = New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        assetclassSortable.Sort()

        For Each ass As AssetClass In assetclassSortable

            If ass.IsFinancial Then

                count += 1

                acc_strings = New ArrayList(argString.Split(",".ToCharArray))

                If argString.Contains("13000") Then
                    posn = 0D
                End If

                Select Case CStr(acc_strings(2)).Trim.ToUpper
                    Case "ASSET"
                        type = AccountType.Asset
                    Case "LIABILITY"
                        type = AccountType.Liability
                    Case "EQUITY"
                        type = AccountType.Equity
                    Case "INCOME"
                        type = AccountType.Income
                    Case "EXPENSE"
                        type = AccountType.Expense
                    Case Else
                        Throw New System.Exception(CStr(acc_strings(2)).Trim.ToUpper & " for account number " & CStr(acc_strings(0)) & " is not a valid account type.")
                End Select

                assetclassNum = CInt(CStr(acc_strings(0)).Trim) + count
                assetclass = New Account(assetclassNum.ToString, "", CStr(acc_strings(1)).Trim & " - " _
                    & ass.Name, type, False, Nothing, Nothing, Nothing, Nothing, True, False)
                assetclass.Active = Not ass.Undefined
                assetclass.ParentNumber = CStr(acc_strings(0)).Trim
                assetclass.Taxable = CType(CStr(acc_strings(6)), Boolean)


                If Not argInfoLabel Is Nothing Then
                    argInfoLabel.Text = "Creating Account: " & vbNewLine & assetclass.ToString
                End If
                GlobalValues.CurrentEntity.AccountCollection.Add(assetclass)

                If argIsMain Then
                    ass.GLAccountNumber = assetclass.Number
                End If
            End If

            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Adds one child per card in BusinessCardCollection.InvestorsOnly. It is numbered as the row
    ''' number, a hyphen and the card ID (row 30000 and card 7 give 30000-7) and named after the
    ''' card. It copies the parent's schedules for income or expense types, is Taxable unless column
    ''' 6 is exactly FALSE, and for expense types reads the deduction percentage from column 5.
    ''' </summary>
    Private Shared Sub AddInvestorAccounts(ByVal argString As String, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing)

        Dim accstrings As ArrayList
        Dim parentacc As Account
        Dim type As AccountType

        For Each card As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly

            accstrings = New ArrayList(argString.Split(",".ToCharArray))

            Select Case CStr(accstrings(2)).Trim.ToUpper
                Case "ASSET"
                    type = AccountType.Asset
                Case "LIABILITY"
                    type = AccountType.Liability
                Case "EQUITY"
                    type = AccountType.Equity
                Case "INCOME"
                    type = AccountType.Income
                Case "EXPENSE"
                    type = AccountType.Expense
                Case Else
                    Throw New System.Exception(CStr(accstrings(2)).Trim.ToUpper & " for account number " & CStr(accstrings(0)) & " is not a valid account type.")
            End Select

            ' The card name is fetched again by ID instead of being read from the loop variable,
            ' so a lookup that finds no card would fail on CardName.
            Dim Account As New Account(CStr(accstrings(0)).Trim & "-" & card.ID, "", CStr(accstrings(1)).Trim & " - " _
                & GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(card.ID).CardName, type, False, Nothing, Nothing, Nothing, Nothing, True, False)
            Account.ParentNumber = CStr(accstrings(0)).Trim
            parentacc = GlobalValues.CurrentEntity.AccountCollection.GetAccount(Account.ParentNumber)

            If Not parentacc.IncomeTaxSchedules Is Nothing Then
                If Account.Type = AccountType.Income OrElse Account.Type = AccountType.Expense Then
                    Account.IncomeTaxSchedules = New ArrayList
                    Account.IncomeTaxSchedules.AddRange(parentacc.IncomeTaxSchedules)
                End If
            End If


            If CStr(accstrings(6)).Equals("FALSE") Then
                Account.Taxable = False
            Else
                Account.Taxable = True
            End If

            If type = AccountType.Expense Then
                Account.PercentageDeduction = CDec(accstrings(5))
            End If

            If Not argInfoLabel Is Nothing Then
                argInfoLabel.Text = "Creating Account: " & vbNewLine & Account.ToString
            End If

            GlobalValues.CurrentEntity.AccountCollection.Add(Account)

            System.Windows.Forms.Application.DoEvents()

        Next
    End Sub

    ''' <summary>
    ''' Adds one child per distinct consumption tax code. The number is the untrimmed row number, a
    ''' hyphen, and a running count formatted by Utilities.FormatId with argument 4. The name is the
    ''' code, a dash and the row name. Each new account's number is then written into the reference
    ''' fields of every tax in the collection that passes the input-credit and name-keyword test
    ''' below.
    ''' </summary>
    Private Shared Sub AddTaxAccounts(ByVal argString As String, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing)

        Dim count As Integer = 1
        Dim accstrings As ArrayList
        Dim parentacc As Account
        Dim type As AccountType
        Dim newAccount, testaccount As Account
        Dim taxjur As String

        For Each code As String In GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetUniqueCodes

            accstrings = New ArrayList(argString.Split(",".ToCharArray))

            Select Case CStr(accstrings(2)).Trim.ToUpper
                Case "ASSET"
                    type = AccountType.Asset
                Case "LIABILITY"
                    type = AccountType.Liability
                Case "EQUITY"
                    type = AccountType.Equity
                Case "INCOME"
                    type = AccountType.Income
                Case "EXPENSE"
                    type = AccountType.Expense
                Case Else
                    Throw New System.Exception(CStr(accstrings(2)).Trim.ToUpper & " for account number " & CStr(accstrings(0)) & " is not a valid account type.")
            End Select

            ' Column 0 is used untrimmed in the number but trimmed as ParentNumber, so spaces in
            ' the file make the two differ.
            newAccount = New Account(CStr(accstrings(0)) & "-" & Utilities.FormatId(count, 4), "", code & " - " _
                & CStr(accstrings(1)), type, False, Nothing, Nothing, Nothing, Nothing, True, False)

            newAccount.ParentNumber = CStr(accstrings(0)).Trim
            parentacc = GlobalValues.CurrentEntity.AccountCollection.GetAccount(newAccount.ParentNumber)

            If Not parentacc.IncomeTaxSchedules Is Nothing Then
                If newAccount.Type = AccountType.Income OrElse newAccount.Type = AccountType.Expense Then
                    newAccount.IncomeTaxSchedules = New ArrayList
                    newAccount.IncomeTaxSchedules.AddRange(parentacc.IncomeTaxSchedules)
                End If
            End If


            If type = AccountType.Expense Then

                newAccount.PercentageDeduction = CDec(accstrings(5))

            End If

            If Not argInfoLabel Is Nothing Then
                argInfoLabel.Text = "Creating Account: " & vbNewLine & newAccount.ToString
            End If

            GlobalValues.CurrentEntity.AccountCollection.Add(newAccount)
            ' count is raised through Decimal and back to Integer, which amounts to count + 1.
            count = CInt(Decimal.Add(count, 1D))

            'get account references

            For Each Tax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items

                ' AndAlso binds tighter than OrElse, so a tax passes in three cases: its input
                ' credit is 0 and the name contains Expense or Payable; its credit is between 0
                ' and 100 exclusive and the name lacks Collected; or its credit is exactly 100. At
                ' 50 percent, S1 - Tax Paid passes and S1 - Tax Collected does not. Keywords are
                ' matched case-sensitively, and the name text after the code comes from column 1.
                If (Tax.InputCreditPercent = 0 AndAlso (Not newAccount.Name.IndexOf("Expense") = -1 OrElse Not newAccount.Name.IndexOf("Payable") = -1)) _
                    OrElse (Tax.InputCreditPercent > 0 AndAlso Tax.InputCreditPercent < 100) AndAlso newAccount.Name.IndexOf("Collected") = -1 _
                    OrElse Tax.InputCreditPercent = 100 Then

                    newAccount.ParentNumber = CStr(accstrings(0)).Trim
                    If Not argInfoLabel Is Nothing Then
                        argInfoLabel.Text = "Creating Account: " & vbNewLine & newAccount.ToString
                    End If

                    ' A passing account fills every field whose keyword its name contains. Because
                    ' every tax is visited for each code, a later code overwrites numbers set for
                    ' an earlier one.
                    If Not newAccount.Name.IndexOf("Paid") = -1 Then
                        Tax.PaidAccountNumber = newAccount.Number
                    End If
                    If Not newAccount.Name.IndexOf("Collected") = -1 Then
                        Tax.CollectedAccountNumber = newAccount.Number
                    End If
                    If Not newAccount.Name.IndexOf("Payable") = -1 Then
                        Tax.ClearingAccountNumber = newAccount.Number
                    End If
                    If Not newAccount.Name.IndexOf("Expense") = -1 Then
                        Tax.ExpenseAccountNumber = newAccount.Number
                    End If

                End If

                System.Windows.Forms.Application.DoEvents()
            Next


            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' For each distinct tax code adds three accounts: a summary account numbered as the row number
    ''' plus a running count, and beneath it Paid and Collected accounts with the suffixes -0001 and
    ''' -0002. For row 21000 the first code gives 21001, 21001-0001 and 21001-0002, and the second
    ''' gives 21002 and its pair. All three take the row's account type, and only the summary
    ''' account's name uses column 1.
    ''' </summary>
    Private Shared Sub AddTaxDoubleAccounts(ByVal argString As String, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing)

        Dim count As Integer = 1
        Dim accstrings As ArrayList
        Dim parentacc As Account
        Dim type As AccountType
        Dim taxaccount As Account
        Dim testaccount1 As Account
        Dim testaccount2 As Account
        Dim collectedNum, paidNum, baseNum As String
        Dim taxnum As Decimal

        For Each code As String In GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetUniqueCodes

            accstrings = New ArrayList(argString.Split(",".ToCharArray))

            Select Case CStr(accstrings(2)).Trim.ToUpper
                Case "ASSET"
                    type = AccountType.Asset
                Case "LIABILITY"
                    type = AccountType.Liability
                Case "EQUITY"
                    type = AccountType.Equity
                Case "INCOME"
                    type = AccountType.Income
                Case "EXPENSE"
                    type = AccountType.Expense
                Case Else
                    Throw New System.Exception(CStr(accstrings(2)).Trim.ToUpper & " for account number " & CStr(accstrings(0)) & " is not a valid account type.")
            End Select

            ' CDec parses column 0 as a number, so here the row number must be numeric.
            taxnum = CDec(CStr(accstrings(0))) + count
            baseNum = taxnum.ToString

            taxaccount = New Account(baseNum, "", code & " - " _
                & CStr(accstrings(1)), type, False, Nothing, Nothing, Nothing, Nothing, True, False)
            taxaccount.ParentNumber = CStr(accstrings(0)).Trim
            If Not argInfoLabel Is Nothing Then
                argInfoLabel.Text = "Creating Account: " & vbNewLine & taxaccount.ToString
            End If

            testaccount1 = CType(GlobalValues.CurrentEntity.AccountCollection.Add(taxaccount), Account)

            taxnum = CDec(CStr(accstrings(0))) + count
            paidNum = taxnum.ToString & "-0001"
            testaccount2 = New Account(paidNum, "", code & " Paid", type, False, Nothing, Nothing, Nothing, Nothing, True, False)
            ' The Paid and Collected pair is parented to the summary number, not to the row's own
            ' account.
            testaccount2.ParentNumber = taxnum.ToString
            GlobalValues.CurrentEntity.AccountCollection.Add(testaccount2)
            paidNum = testaccount2.Number

            taxnum = CDec(CStr(accstrings(0))) + count
            collectedNum = taxnum.ToString & "-0002"
            testaccount1 = New Account(collectedNum, "", code & " Collected", type, False, Nothing, Nothing, Nothing, Nothing, True, False)
            testaccount1.ParentNumber = taxnum.ToString
            GlobalValues.CurrentEntity.AccountCollection.Add(testaccount1)
            collectedNum = testaccount1.Number

            count += 1

            'get account references

            For Each Tax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
                ' Every tax with any input credit gets this code's Paid number, and only taxes at
                ' exactly 100 get its Collected number. Since all taxes are visited for every
                ' code, after the outer loop they hold the numbers made for the last code.
                If Tax.InputCreditPercent > 0 Then
                    taxaccount.ParentNumber = CStr(accstrings(0)).Trim
                    If Not argInfoLabel Is Nothing Then
                        argInfoLabel.Text = "Creating Account: " & vbNewLine & taxaccount.ToString
                    End If

                    If Tax.InputCreditPercent > 0 Then
                        Tax.PaidAccountNumber = paidNum
                    End If
                    If Tax.InputCreditPercent = 100 Then
                        Tax.CollectedAccountNumber = collectedNum
                    End If

                End If

            Next


            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Adds one child per bank account, numbered as the trimmed row number, a hyphen and the bank's
    ''' IdNo, and named by the bank's ToString. It sets no schedules, taxability or deduction beyond
    ''' what the Account constructor gives.
    ''' </summary>
    Private Shared Sub AddGLBankAccounts(ByVal argString As String, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing)
        Dim count As Integer = 0
        Dim accstrings As ArrayList
        Dim parentacc As Account
        Dim type As AccountType
        Dim testaccount As Account


        For Each bank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items

            accstrings = New ArrayList(argString.Split(",".ToCharArray))

            Select Case CStr(accstrings(2)).Trim.ToUpper
                Case "ASSET"
                    type = AccountType.Asset
                Case "LIABILITY"
                    type = AccountType.Liability
                Case "EQUITY"
                    type = AccountType.Equity
                Case "INCOME"
                    type = AccountType.Income
                Case "EXPENSE"
                    type = AccountType.Expense
                Case Else
                    Throw New System.Exception(CStr(accstrings(2)).Trim.ToUpper & " for account number " & CStr(accstrings(0)) & " is not a valid account type.")
            End Select

            testaccount = New Account(CStr(accstrings(0)).Trim & "-" & bank.IdNo, "", bank.ToString, type, False, Nothing, Nothing, Nothing, Nothing, True, False)
            testaccount.ParentNumber = CStr(accstrings(0)).Trim
            If Not argInfoLabel Is Nothing Then
                argInfoLabel.Text = "Creating Account: " & vbNewLine & testaccount.ToString
            End If
            GlobalValues.CurrentEntity.AccountCollection.Add(testaccount)
            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Parses one income tax row. The columns are phase name, effective date, end date, amount
    ''' earned, tax amount, base-tax flag, base tax amount and rate. The Visual Basic conversions
    ''' are culture-aware, so dates and decimals must use the current culture's format. Fewer than
    ''' eight fields, or text that will not convert, throws uncaught and stops the whole schedule
    ''' load.
    ''' </summary>
    Private Shared Function CreateIncomeTax(ByVal argLine As String) As IncomeTax
        Dim temp As ArrayList
        Dim phasename As String
        Dim EffDate, EndDate As System.DateTime
        Dim AmountEarned, TaxAmount, BaseTaxAmount, Rate As Decimal
        Dim IsBaseTax As Boolean

        temp = New ArrayList(argLine.Split(",".ToCharArray))

        phasename = CStr(temp(0))
        EffDate = CType(temp(1), DateTime)
        EndDate = CType(temp(2), DateTime)
        AmountEarned = CDec(temp(3))
        TaxAmount = CDec(temp(4))
        IsBaseTax = CBool(temp(5))
        BaseTaxAmount = CType(temp(6), Decimal)
        Rate = CType(temp(7), Decimal)

        ' The constructor takes the amounts first and the phase name last, in a different order
        ' from the file; the final True is the same for every default row.
        Return New IncomeTax(AmountEarned, TaxAmount, BaseTaxAmount, Rate, EffDate, EndDate, IsBaseTax, phasename, True)
    End Function

    ''' <summary>
    ''' Parses a tax row as country, code, name, input credit percent and rate; columns after the
    ''' fifth are ignored. The input credit percent is what the tax account builders test against 0
    ''' and 100.
    ''' </summary>
    Private Shared Function CreateTax(ByVal argLine As String) As ConsumptionTax
        Dim temp As ArrayList
        Dim Country, code, name, remittedacc As String
        Dim inputcredit, rate As Decimal
        Dim DRAccountNumber As String

        temp = New ArrayList(argLine.Split(",".ToCharArray))

        Country = CStr(temp(0))
        code = CStr(temp(1))
        name = CStr(temp(2))
        inputcredit = CDec(temp(3))
        rate = CDec(temp(4))

        Return New ConsumptionTax(Country, code, name, inputcredit, rate)
    End Function

    ''' <summary>
    ''' Reads the same fields as CreateTax, shifted one column right: column 0 is not read, and
    ''' column 1 gives the state, passed where CreateTax passes the country.
    ''' </summary>
    Private Shared Function CreateUSTax(ByVal argLine As String) As ConsumptionTax

        Dim temp As ArrayList
        Dim state, code, name, remittedacc As String
        Dim inputcredit, rate As Decimal
        Dim DRAccountNumber As String

        temp = New ArrayList(argLine.Split(",".ToCharArray))

        state = CStr(temp(1))
        code = CStr(temp(2))
        name = CStr(temp(3))
        inputcredit = CDec(temp(4))
        rate = CDec(temp(5))

        Return New ConsumptionTax(state, code, name, inputcredit, rate)

    End Function

    ''' <summary>
    ''' Creates or reuses the accounts for one tax added after setup, using only the TAX and
    ''' TAXDOUBLE rows of defaultaccounts.csv. For each such row it fetches the parent account by
    ''' the trimmed row number and looks for a child whose name starts with the tax code before
    ''' making a new one. It then sets the tax's Paid, Collected, Clearing and Expense numbers by
    ''' the same rules as AddTaxAccounts and AddTaxDoubleAccounts, but only on argTax.
    ''' </summary>
    Public Shared Sub AddNewTaxAccounts(ByVal argCulture As System.Globalization.CultureInfo, ByVal argTax As ConsumptionTax)

        Dim accounts As ArrayList
        Dim strings As ArrayList
        Dim acc_string As String
        Dim tempAcct, parentAcct As Account
        Dim childAcct As Account = Nothing
        Dim tempChildAcct, testAccount1, testAccount2 As Account
        Dim acctype As AccountType
        Dim accNumber, collectedNumber, paidNumber As String
        Dim type, repeat As String
        Dim newAcctNumber As Decimal
        Dim csvFilePath As String

        'code to get default accounts localized  -------------------
        '-----------------------------------------------------------

        If Controller.CultureHasDirectory(argCulture) Then
            'load the defaults for that culture -------------------
            csvFilePath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultaccounts.csv"
        Else
            csvFilePath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultaccounts.csv"
        End If

        accounts = CSVLoader.LoadCSVFile(csvFilePath, "#")

        For Each acc_string In accounts

            System.Windows.Forms.Application.DoEvents()

            strings = New ArrayList(acc_string.Split(",".ToCharArray))
            repeat = CStr(strings(4)).Trim.ToUpper

            If repeat = "TAX" Then

                type = CStr(strings(2)).Trim.ToUpper

                If type = "ASSET" Then
                    acctype = AccountType.Asset
                ElseIf type = "LIABILITY" Then
                    acctype = AccountType.Liability
                ElseIf type = "EQUITY" Then
                    acctype = AccountType.Equity
                ElseIf type = "INCOME" Then
                    acctype = AccountType.Income
                ElseIf type = "EXPENSE" Then
                    acctype = AccountType.Expense
                Else
                    Throw New System.Exception(CStr(strings(2)).Trim.ToUpper & " for account number " & CStr(strings(0)) & " is not a valid account type.")
                End If

                ' The parent must exist. Its Children are scanned in stored order and the first
                ' name that starts with the code wins; StartsWith is case-sensitive and matches
                ' prefixes, so code A also matches a child named AB - ....
                parentAcct = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CStr(strings(0)).Trim)
                childAcct = Nothing

                For Each tempAcct In parentAcct.Children

                    If tempAcct.Name.StartsWith(argTax.Code) Then
                        childAcct = tempAcct
                        Exit For
                    End If

                    System.Windows.Forms.Application.DoEvents()

                Next

                If childAcct Is Nothing Then
                    ' A new child gets the untrimmed row number, a hyphen, and the current child
                    ' count plus one, formatted by Utilities.FormatId with argument 4.
                    childAcct = New Account(CStr(strings(0)) & "-" & Utilities.FormatId((parentAcct.Children.Count + 1), 4), "", argTax.Code & " - " & CStr(strings(1)), _
                        acctype, False, Nothing, Nothing, Nothing, Nothing, True, False)
                End If

                childAcct.ParentNumber = parentAcct.Number

                ' Add is called for a child that was found as well as for a new one.
                GlobalValues.CurrentEntity.AccountCollection.Add(childAcct)

                'get account references

                If (argTax.InputCreditPercent = 0 AndAlso (Not childAcct.Name.IndexOf("Expense") = -1 OrElse Not childAcct.Name.IndexOf("Payable") = -1)) _
                    OrElse (argTax.InputCreditPercent > 0 AndAlso argTax.InputCreditPercent < 100) AndAlso childAcct.Name.IndexOf("Collected") = -1 _
                    OrElse argTax.InputCreditPercent = 100 Then

                    ' Reached under the same input-credit and keyword test as in AddTaxAccounts.
                    ' Each keyword found in the child's name sets the matching field on argTax.
                    childAcct.ParentNumber = parentAcct.Number
                    If Not childAcct.Name.IndexOf("Paid") = -1 Then
                        argTax.PaidAccountNumber = childAcct.Number
                    End If
                    If Not childAcct.Name.IndexOf("Collected") = -1 Then
                        argTax.CollectedAccountNumber = childAcct.Number
                    End If
                    If Not childAcct.Name.IndexOf("Payable") = -1 Then
                        argTax.ClearingAccountNumber = childAcct.Number
                    End If
                    If Not childAcct.Name.IndexOf("Expense") = -1 Then
                        argTax.ExpenseAccountNumber = childAcct.Number
                    End If
                End If

            ElseIf repeat = "TAXDOUBLE" Then

                type = CStr(strings(2)).Trim.ToUpper

                If type = "ASSET" Then
                    acctype = AccountType.Asset
                ElseIf type = "LIABILITY" Then
                    acctype = AccountType.Liability
                ElseIf type = "EQUITY" Then
                    acctype = AccountType.Equity
                ElseIf type = "INCOME" Then
                    acctype = AccountType.Income
                ElseIf type = "EXPENSE" Then
                    acctype = AccountType.Expense
                Else
                    Throw New System.Exception(CStr(strings(2)).Trim.ToUpper & " for account number " & CStr(strings(0)) & " is not a valid account type.")
                End If

                parentAcct = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CStr(strings(0)).Trim)
                tempChildAcct = Nothing

                For Each tempAcct In parentAcct.Children

                    If tempAcct.Name.StartsWith(argTax.Code) Then
                        tempChildAcct = tempAcct
                        Exit For
                    End If

                    System.Windows.Forms.Application.DoEvents()

                Next

                If tempChildAcct Is Nothing Then
                    ' With no matching child, the summary number is the row number plus the child
                    ' count plus one, so row 21000 with 2 children gives 21003.
                    newAcctNumber = CDec(strings(0)) + (parentAcct.Children.Count + 1)
                    tempChildAcct = New Account(newAcctNumber.ToString, "", argTax.Code & " - " & CStr(strings(1)), acctype, False, Nothing, Nothing, Nothing, Nothing, True, False)
                    tempChildAcct.ParentNumber = CStr(strings(0)).Trim
                    testAccount2 = CType(GlobalValues.CurrentEntity.AccountCollection.Add(tempChildAcct), Account)

                    ' The Paid and Collected numbers read Children.Count again at this point,
                    ' after the summary account was added. The number prefix adds one to the count
                    ' and the ParentNumber does not, so with a count of 3 and row 21000 they
                    ' become 21004-0001 and 21003.
                    newAcctNumber = CDec(strings(0)) + (parentAcct.Children.Count + 1)
                    paidNumber = newAcctNumber.ToString & "-0001"

                    testAccount1 = New Account(paidNumber, "", argTax.Code & " Paid", acctype, False, Nothing, Nothing, Nothing, Nothing, True, False)
                    testAccount1.ParentNumber = (CDec(strings(0)) + parentAcct.Children.Count).ToString
                    GlobalValues.CurrentEntity.AccountCollection.Add(testAccount1)
                    paidNumber = testAccount1.Number

                    newAcctNumber = CDec(strings(0)) + (parentAcct.Children.Count + 1)
                    collectedNumber = newAcctNumber.ToString & "-0002"
                    testAccount2 = New Account(collectedNumber, "", argTax.Code + " Collected", acctype, False, Nothing, Nothing, Nothing, Nothing, True, False)
                    testAccount2.ParentNumber = (CDec(strings(0)) + parentAcct.Children.Count).ToString
                    GlobalValues.CurrentEntity.AccountCollection.Add(testAccount2)
                    collectedNumber = testAccount2.Number


                    ' Paid goes to argTax when it has any input credit, and Collected only when
                    ' the credit is exactly 100.
                    If argTax.InputCreditPercent > 0 Then
                        tempChildAcct.ParentNumber = CStr(strings(0)).Trim

                        If argTax.InputCreditPercent > 0 Then
                            argTax.PaidAccountNumber = paidNumber
                        End If

                        If argTax.InputCreditPercent = 100 Then
                            argTax.CollectedAccountNumber = collectedNumber
                        End If

                    End If

                Else

                    ' For an existing summary account the pair's numbers are formed by appending
                    ' -0001 and -0002 to its number instead of being looked up; summary 21001
                    ' gives 21001-0001 and 21001-0002.
                    paidNumber = tempChildAcct.Number & "-0001"
                    collectedNumber = tempChildAcct.Number & "-0002"
                    If argTax.InputCreditPercent > 0 Then

                        If argTax.InputCreditPercent > 0 Then
                            argTax.PaidAccountNumber = paidNumber
                        End If

                        If argTax.InputCreditPercent = 100 Then
                            argTax.CollectedAccountNumber = collectedNumber
                        End If

                    End If


                End If

            Else
                Continue For
            End If

        Next

    End Sub

    ''' <summary>
    ''' Replaces GICSCollection with a four-level hierarchy read from GICS2005_nodesc.csv at the
    ''' root of FilesPath, whatever the culture. Each row carries a code and description pair for
    ''' sector, industry group, industry and sub-industry. Each level is added only when its code is
    ''' not yet present and points to the code of the level above, so a parent that repeats across
    ''' rows is stored once.
    ''' </summary>
    Public Shared Sub MakeDefaultGICSTable()

        Dim gus As GICSUnit
        Dim Delimiter As String
        Dim GICS As String()
        GlobalValues.CurrentEntity.GICSCollection = New GICSCollection

        Dim gicsslist As ArrayList
        Dim gicsstring As String

        Dim SectorCode, SectorDesc, IndustryGrpCode, IndustryGrpDesc, IndustryCode, IndustryDesc, SubIndustryCode, SubIndustryDesc As String

        Dim GICSList As String = ManageInvestRegistry.FilesPath & "\GICS2005_nodesc.csv"

        gicsslist = CSVLoader.LoadCSVFile(GICSList, "#")


        For Each gicsstring In gicsslist

            ' A row with fewer than eight fields throws IndexOutOfRangeException and ends the
            ' load.
            GICS = gicsstring.Split(",".ToCharArray)
            SectorCode = GICS(0)
            SectorDesc = GICS(1)
            IndustryGrpCode = GICS(2)
            IndustryGrpDesc = GICS(3)
            IndustryCode = GICS(4)
            IndustryDesc = GICS(5)
            SubIndustryCode = GICS(6)
            SubIndustryDesc = GICS(7)

            Delimiter = ""

            ' Rows whose sector code is blank or only spaces are skipped entirely.
            If SectorCode.Trim.Length > 0 Then

                If Not GlobalValues.CurrentEntity.GICSCollection.ContainsSector(SectorCode) Then
                    gus = New GICSUnit(GICSUnitType.Sector, SectorCode, SectorDesc, "", "")
                    GlobalValues.CurrentEntity.GICSCollection.Add(gus)
                End If

                If Not GlobalValues.CurrentEntity.GICSCollection.ContainsIndustryGroup(IndustryGrpCode) Then
                    gus = New GICSUnit(GICSUnitType.IndustryGroup, IndustryGrpCode, IndustryGrpDesc, SectorCode, "")
                    GlobalValues.CurrentEntity.GICSCollection.Add(gus)
                End If

                If Not GlobalValues.CurrentEntity.GICSCollection.ContainsIndustry(IndustryCode) Then
                    gus = New GICSUnit(GICSUnitType.Industry, IndustryCode, IndustryDesc, IndustryGrpCode, "")
                    GlobalValues.CurrentEntity.GICSCollection.Add(gus)
                End If

                If Not GlobalValues.CurrentEntity.GICSCollection.ContainsIndustry(SubIndustryCode) Then
                    gus = New GICSUnit(GICSUnitType.SubIndustry, SubIndustryCode, SubIndustryDesc, IndustryCode, Delimiter)
                    GlobalValues.CurrentEntity.GICSCollection.Add(gus)
                End If
            End If

            System.Windows.Forms.Application.DoEvents()

        Next


    End Sub

    ''' <summary>
    ''' Replaces PaymentTypes and ReceiptTypes with the rows of defaultpayments.csv and
    ''' defaultreceipts.csv. Each row is stored as its whole line without splitting. Each file is
    ''' located on its own by the usual culture-or-default rule.
    ''' </summary>
    Public Shared Sub MakeDefaultPaymentReceiptTypes(ByVal argCulture As System.Globalization.CultureInfo)
        Dim paymenttypes, receipttpes As ArrayList
        Dim paymentstring, receiptstring, payfilepath, recfilepath As String


        ' Both lists are reset before either file is read, so a failure on the payments file also
        ' leaves the receipt list empty.
        GlobalValues.CurrentEntity.PaymentTypes = New ArrayList
        GlobalValues.CurrentEntity.ReceiptTypes = New ArrayList

        'load the defaults for that culture

        If Controller.CultureHasDirectory(argCulture) Then
            payfilepath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultpayments.csv"
        Else
            payfilepath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultpayments.csv"
        End If

        paymenttypes = CSVLoader.LoadCSVFile(payfilepath, "#")

        For Each paymentstring In paymenttypes
            GlobalValues.CurrentEntity.PaymentTypes.Add(paymentstring)
            System.Windows.Forms.Application.DoEvents()
        Next

        If Controller.CultureHasDirectory(argCulture) Then
            recfilepath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultreceipts.csv"
        Else
            recfilepath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultreceipts.csv"
        End If

        receipttpes = CSVLoader.LoadCSVFile(recfilepath, "#")

        For Each receiptstring In receipttpes
            GlobalValues.CurrentEntity.ReceiptTypes.Add(receiptstring)
            System.Windows.Forms.Application.DoEvents()
        Next


    End Sub

    ''' <summary>
    ''' Sets each account's RollToAccountNumber. Asset, liability and equity accounts roll to
    ''' themselves; every other type rolls to the number stored under PRFLOSS in AccountReferences,
    ''' so MakeDefaultAccountReferenceTable must have run first. Each change is written back with
    ''' AccountCollection.Update, and the optional bar and label show progress.
    ''' </summary>
    Public Shared Sub AssignRolloverAccounts(Optional ByRef argProgressBar As System.Windows.Forms.ProgressBar = Nothing, Optional ByRef argInfoLabel As System.Windows.Forms.Label = Nothing)

        If Not argProgressBar Is Nothing Then
            argProgressBar.Value = 0
            argProgressBar.Refresh()
        End If

        Dim acc As Account
        Dim rEarn As String
        Dim increment, value As Decimal
        ' AccountCollection must hold at least one account; with none, the Decimal division throws
        ' DivideByZeroException. The share builds up in value and is rounded only for display, so
        ' with 8 accounts the bar shows 12, 25, 38, 50, 62, 75, 88, 100, since CInt rounds halves
        ' to even.
        increment = CDec("100") / GlobalValues.CurrentEntity.AccountCollection.Items.Count
        value = 0

        ' Read once before the loop; the value is the text from column 1 of the reference table
        ' row keyed PRFLOSS.
        rEarn = CStr(GlobalValues.CurrentEntity.AccountReferences("PRFLOSS"))


        ' The loop walks a sorted copy. Accounts are visited in the order defined by Account's
        ' comparison, and the list being enumerated is not the collection that Update writes to.
        Dim accounts As New ArrayList(GlobalValues.CurrentEntity.AccountCollection.Items)
        accounts.Sort()


        For Each acc In accounts

            Select Case acc.Type

                Case AccountType.Asset, AccountType.Liability, AccountType.Equity
                    acc.RollToAccountNumber = acc.Number
                    If Not argInfoLabel Is Nothing Then
                        argInfoLabel.Text = "Assigning rollover numbers..." & vbNewLine & acc.Type.ToString & " account " & acc.Number & " rolls to " & acc.Number
                    End If

                Case Else

                    acc.RollToAccountNumber = rEarn
                    If Not argInfoLabel Is Nothing Then
                        argInfoLabel.Text = "Assigning rollover numbers..." & vbNewLine & acc.Type.ToString & " account " & acc.Number & " rolls to " & rEarn
                    End If

            End Select
            GlobalValues.CurrentEntity.AccountCollection.Update(acc)

            value = value + increment
            If Not argProgressBar Is Nothing Then

                If value <= CDec("100") Then argProgressBar.Value = CInt(value)

                argProgressBar.Refresh()
                System.Windows.Forms.Application.DoEvents()

            End If

        Next

    End Sub

    ''' <summary>
    ''' Reads every CGRULE element of CGRULES.xml and appends one CapitalGainRule per element to
    ''' CapitalGainRuleCollection. Fields are read by position: the navigator steps through the
    ''' rule's children and grandchildren in a fixed order. The Move calls' Boolean results are not
    ''' checked, so a missing element leaves the navigator in place and later fields read the wrong
    ''' node. Any exception is shown in a message box and ends the load, and rules already added
    ''' stay.
    ''' </summary>
    Public Shared Sub MakeCapitalGainRules(ByVal argCulture As System.Globalization.CultureInfo)

        Try
            Dim CapitalGainRulesFilePath As String

            Dim xmlNav As System.Xml.XPath.XPathNavigator
            Dim xpe As System.Xml.XPath.XPathExpression
            Dim xni As System.Xml.XPath.XPathNodeIterator
            Dim cgRule As CapitalGainRule
            Dim navtemp As System.Xml.XPath.XPathNavigator

            ' rule timestamps
            Dim StrDateTemp1, StrDateTemp2 As String
            Dim ArrDateTemp1, ArrDateTemp2 As String()

            'load the defaults for that culture

            If Controller.CultureHasDirectory(argCulture) Then
                CapitalGainRulesFilePath = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\CGRULES.xml"
            Else
                CapitalGainRulesFilePath = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\CGRULES.xml"
            End If
            xmlNav = XmlLoader.getXPathNavigatorofXmlFile(CapitalGainRulesFilePath)
            ' descendant:: matches CGRULE elements at any depth below the navigator's position.
            xpe = xmlNav.Compile("descendant::CGRULE")
            xni = xmlNav.Select(xpe)
            While xni.MoveNext
                ' A clone is moved so that the iterator's own position is left untouched.
                navtemp = xni.Current.Clone
                cgRule = New CapitalGainRule
                With cgRule

                    navtemp.MoveToFirstChild() '.CGRULE
                    navtemp.MoveToFirstChild()  '.Purchase/Start Date/Time

                    StrDateTemp1 = navtemp.Value.Trim
                    ' Dates are written day/month/year:hour:minute:second. 05/07/2001:13:30:00
                    ' splits on / into 05, 07 and 2001:13:30:00, and the last part splits on :
                    ' into year, hour, minute and second, giving 5 July 2001 13:30:00. Text that
                    ' does not give exactly three parts, including an empty element, leaves the
                    ' property at its default. A three-part date without all three time fields
                    ' throws and ends the load.
                    ArrDateTemp1 = StrDateTemp1.Split("/".ToCharArray)

                    If ArrDateTemp1.Length = 3 Then

                        .PurchaseOfAsset_StartDateTime = New Date(CInt(ArrDateTemp1(2).Split(":".ToCharArray)(0)), CInt(ArrDateTemp1(1)), CInt(ArrDateTemp1(0)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(1)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(2)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(3)))

                    End If


                    navtemp.MoveToNext() '.Purchase/End Date/Time
                    StrDateTemp2 = navtemp.Value.Trim
                    ArrDateTemp2 = StrDateTemp2.Split("/".ToCharArray)

                    If ArrDateTemp2.Length = 3 Then

                        .PurchaseOfAsset_EndDateTime = New Date(CInt(ArrDateTemp2(2).Split(":".ToCharArray)(0)), CInt(ArrDateTemp2(1)), CInt(ArrDateTemp2(0)), CInt(ArrDateTemp2(2).Split(":".ToCharArray)(1)), CInt(ArrDateTemp2(2).Split(":".ToCharArray)(2)), CInt(ArrDateTemp2(2).Split(":".ToCharArray)(3)))
                    End If
                    navtemp.MoveToParent() '.CGRULE
                    navtemp.MoveToNext() '.Sale/Start Date/Time
                    navtemp.MoveToFirstChild()  '.Sale/Start Date/Time

                    'Convert to DateTime
                    StrDateTemp1 = navtemp.Value.Trim
                    ArrDateTemp1 = StrDateTemp1.Split("/".ToCharArray)

                    If ArrDateTemp1.Length = 3 Then
                        .SaleOfAsset_StartDateTime = New Date(CInt(ArrDateTemp1(2).Split(":".ToCharArray)(0)), CInt(ArrDateTemp1(1)), CInt(ArrDateTemp1(0)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(1)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(2)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(3)))

                    End If

                    navtemp.MoveToNext() '.Sale/End Date/Time
                    StrDateTemp2 = navtemp.Value.Trim
                    ArrDateTemp2 = StrDateTemp2.Split("/".ToCharArray)

                    If ArrDateTemp2.Length = 3 Then

                        .SaleOfAsset_EndDateTime = New Date(CInt(ArrDateTemp2(2).Split(":".ToCharArray)(0)), CInt(ArrDateTemp2(1)), CInt(ArrDateTemp2(0)), CInt(ArrDateTemp2(2).Split(":".ToCharArray)(1)), CInt(ArrDateTemp2(2).Split(":".ToCharArray)(2)), CInt(ArrDateTemp2(2).Split(":".ToCharArray)(3)))
                    End If

                    navtemp.MoveToParent()  '.CGRULE
                    navtemp.MoveToNext() '.Method:
                    .NameOfMethod = navtemp.Value.TrimStart.TrimEnd

                    navtemp.MoveToNext() '.Indexation
                    ' An empty element gives 0; otherwise CDec parses with the current culture,
                    ' and non-numeric text throws.
                    If navtemp.Value.Length = 0 Then
                        .IndexationToApply = CDec("0")
                    Else
                        .IndexationToApply = CDec(navtemp.Value)
                    End If

                    navtemp.MoveToNext() '.Discount %
                    If navtemp.Value.Length = 0 Then
                        .DiscountPercentage = CDec("0")
                    Else
                        .DiscountPercentage = CDec(navtemp.Value)
                    End If

                    navtemp.MoveToNext() '.Fixed Amount
                    If navtemp.Value.Length = 0 Then
                        .FixedAmount = CDec("0")
                    Else
                        .FixedAmount = CDec(navtemp.Value)
                    End If

                    ' The cost base and ownership length fields are nested: the navigator goes
                    ' down to the minimum, across to the maximum, then back up before moving on.
                    navtemp.MoveToNext()  '.Cost Base Min/Max
                    navtemp.MoveToFirstChild()  '.cost base minimum
                    If navtemp.Value.Length = 0 Then
                        .CostBaseMinimum = CDec("0")
                    Else
                        .CostBaseMinimum = CDec(navtemp.Value)
                    End If
                    navtemp.MoveToNext()  '.cost base maximum
                    If navtemp.Value.Length = 0 Then
                        .CostBaseMaximum = CDec("0")
                    Else
                        .CostBaseMaximum = CDec(navtemp.Value)
                    End If
                    navtemp.MoveToParent()  '.Cost Base Min/Max
                    navtemp.MoveToNext() '.Ownership Length Min/Max
                    navtemp.MoveToFirstChild()  '.Ownership Length minimum
                    If navtemp.Value.Length = 0 Then
                        .OwnershipLengthMinimum = CDec("0")
                    Else
                        .OwnershipLengthMinimum = CDec(navtemp.Value)
                    End If
                    navtemp.MoveToNext()  '.Ownership Length maximum
                    If navtemp.Value.Length = 0 Then
                        .OwnershipLengthMaximum = CDec("0")
                    Else
                        .OwnershipLengthMaximum = CDec(navtemp.Value)
                    End If
                    navtemp.MoveToParent()  '.Ownership Length Min/Max

                    navtemp.MoveToNext() '.Entity type allowed
                    .EntityTypeAllowed = navtemp.Value.TrimStart.TrimEnd
                    ' The profit centre element is passed over without being read.
                    navtemp.MoveToNext() ' Profit Center(s)
                    navtemp.MoveToNext() '.Asset Class(es) allowed
                    ' Text starting with All, matched case-sensitively, is stored as an enum name.
                    ' Containing PHYSICAL in any case gives AllPhysical, otherwise FINANCIAL gives
                    ' AllFinancial, otherwise All. So All physical assets becomes AllPhysical,
                    ' while any other text is stored trimmed as written.
                    If navtemp.Value.TrimStart.TrimEnd.StartsWith("All") Then
                        If Not navtemp.Value.TrimStart.TrimEnd.ToUpper.IndexOf("PHYSICAL") = -1 Then
                            .AssetClasses = CapitalGainRuleAppliesTo.AllPhysical.ToString
                        ElseIf Not navtemp.Value.TrimStart.TrimEnd.ToUpper.IndexOf("FINANCIAL") = -1 Then
                            .AssetClasses = CapitalGainRuleAppliesTo.AllFinancial.ToString
                        Else
                            .AssetClasses = CapitalGainRuleAppliesTo.All.ToString
                        End If

                    Else
                        .AssetClasses = navtemp.Value.TrimStart.TrimEnd
                    End If

                    navtemp.MoveToNext() '.Install And Ready for Use Date/Time
                    ' Only the start of the install-and-ready date is read, in the same date
                    ' format as above.
                    ArrDateTemp1 = navtemp.Value.Trim.Split("/".ToCharArray)
                    If ArrDateTemp1.Length = 3 Then
                        .Install_And_Ready_For_Use_DateTime_Start = New Date(CInt(ArrDateTemp1(2).Split(":".ToCharArray)(0)), CInt(ArrDateTemp1(1)), CInt(ArrDateTemp1(0)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(1)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(2)), CInt(ArrDateTemp1(2).Split(":".ToCharArray)(3)))
                    End If

                End With
                GlobalValues.CurrentEntity.CapitalGainRuleCollection.Add(cgRule)
                System.Windows.Forms.Application.DoEvents()
            End While
        Catch ex As System.Exception
            MessageBox.Show("exception in class SetupUtilities" + vbNewLine + ex.ToString() + vbNewLine + ex.StackTrace)
        End Try
    End Sub
End Class
