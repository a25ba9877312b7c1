''' <summary>
''' Builds the application's menu bar as a WinForms MainMenu and turns item clicks into the forms,
''' dialogs and wizards shown in the main MDI window. The constructor calls initialiseMenuItems,
''' which assembles the tree from the item fields and wires MenuClicked to the leaf items.
''' MenuClicked first maps the clicked item back to its field through OriginalItem, then picks an
''' action in a Select Case True chain; most actions pass a new form to Show, which hands it to
''' FrmMain.ShowChild. The Add and Sell asset submenus are rebuilt from the current entity's asset
''' classes whenever they open, and their generated items go to four separate handlers that parse
''' the class number back out of the caption. State shared across all of this is the stored main
''' form, which most branches cast to FrmMain, and the global CurrentEntity, which must be loaded
''' before the Manage menu is used.
''' </summary>
Public Class ManageInvestMenu
    Inherits System.Windows.Forms.MainMenu

    ''' <summary>
    ''' Owning main window set by the constructor; most branches cast it to FrmMain, so it must hold
    ''' a FrmMain for those clicks to work.
    ''' </summary>
    Dim _form As Form

    ''' <summary>
    ''' Attaches each item to its parent and registers MenuClicked on the leaves; group items such
    ''' as itmAddManage, itmSell, itmTargets and the top-level menus get no Click handler here. Menu
    ''' order follows the order of the Add calls, so moving a line moves the item on screen. In the
    ''' shown code this runs once, from the constructor; a second call would attach MenuClicked
    ''' again and one click would then run its action twice.
    ''' </summary>
    Public Sub initialiseMenuItems()
        'Develop Menu and sub menu items
        itmFile.MenuItems.Add(itmSelect)
        AddHandler itmSelect.Click, AddressOf MenuClicked
        ' A "-" caption is the WinForms convention for a separator line; Add(String) makes a new
        ' untracked MenuItem that has no handler.
        itmFile.MenuItems.Add("-")
        itmFile.MenuItems.Add(itmSave)
        AddHandler itmSave.Click, AddressOf MenuClicked
        itmFile.MenuItems.Add(itmSaveAs)
        AddHandler itmSaveAs.Click, AddressOf MenuClicked
        itmFile.MenuItems.Add("-")
        itmFile.MenuItems.Add(itmImport)
        AddHandler itmImport.Click, AddressOf MenuClicked
        itmFile.MenuItems.Add(itmExport)
        AddHandler itmExport.Click, AddressOf MenuClicked
        itmFile.MenuItems.Add(itmSettings)
        AddHandler itmSettings.Click, AddressOf MenuClicked
        itmFile.MenuItems.Add("-")
        itmFile.MenuItems.Add(itmActivate)
        AddHandler itmActivate.Click, AddressOf MenuClicked
        itmFile.MenuItems.Add(itmRefreshSample)
        AddHandler itmRefreshSample.Click, AddressOf MenuClicked
        itmFile.MenuItems.Add("-")
        itmFile.MenuItems.Add(itmExit)
        AddHandler itmExit.Click, AddressOf MenuClicked

        ' The top-level Manage menu has its own Click handler, so MenuClicked can refresh the
        ' asset class submenus when it is clicked.
        AddHandler itmManage.Click, AddressOf MenuClicked
        ' itmAddManage and itmSell get no Click handler; their Popup events, handled near the end
        ' of the class, refill the Physical and Financial lists beneath them.
        itmManage.MenuItems.Add(itmAddManage)
            itmManage.MenuItems.Add("-")
                ' The deeper indentation only mirrors the tree; nesting comes solely from which
                ' item's MenuItems collection receives the Add.
                itmAddManage.MenuItems.Add(itmAddPhysical)
                itmAddManage.MenuItems.Add(itmAddFinancial)
        itmManage.MenuItems.Add(itmSell)
            itmManage.MenuItems.Add("-")
                itmSell.MenuItems.Add(itmSellPhysical)
                itmSell.MenuItems.Add(itmSellFinancial)
        itmManage.MenuItems.Add(itmRevaluations)
        AddHandler itmRevaluations.Click, AddressOf MenuClicked
        itmManage.MenuItems.Add(itmMarkToMarket)
        AddHandler itmMarkToMarket.Click, AddressOf MenuClicked
        itmManage.MenuItems.Add(itmDepreciation)
        AddHandler itmDepreciation.Click, AddressOf MenuClicked
        itmManage.MenuItems.Add(itmFinancialUtilities)
            itmFinancialUtilities.MenuItems.Add(itmBonusShares)
            AddHandler itmBonusShares.Click, AddressOf MenuClicked
            itmFinancialUtilities.MenuItems.Add(itmScripForScrip)
            AddHandler itmScripForScrip.Click, AddressOf MenuClicked
            itmFinancialUtilities.MenuItems.Add(itmSplit)
            AddHandler itmSplit.Click, AddressOf MenuClicked
            itmFinancialUtilities.MenuItems.Add(itmDemerger)
            AddHandler itmDemerger.Click, AddressOf MenuClicked
            itmFinancialUtilities.MenuItems.Add(itmCapitalReturn)
            AddHandler itmCapitalReturn.Click, AddressOf MenuClicked
        itmManage.MenuItems.Add("-")
        itmManage.MenuItems.Add(itmCalendar)
            AddHandler itmCalendar.Click, AddressOf MenuClicked
        itmManage.MenuItems.Add("-")
        itmManage.MenuItems.Add(itmTargets)
            itmTargets.MenuItems.Add(itmAllocationTarget)
                itmAllocationTarget.MenuItems.Add(itmDefineAllocationTarget)
                AddHandler itmDefineAllocationTarget.Click, AddressOf MenuClicked
                itmAllocationTarget.MenuItems.Add(itmCheckAllocationTarget)
                AddHandler itmCheckAllocationTarget.Click, AddressOf MenuClicked
            itmTargets.MenuItems.Add(itmGICSTarget)
                itmGICSTarget.MenuItems.Add(itmDefineGICSTarget)
                AddHandler itmDefineGICSTarget.Click, AddressOf MenuClicked
                itmGICSTarget.MenuItems.Add(itmCheckGICSTarget)
                AddHandler itmCheckGICSTarget.Click, AddressOf MenuClicked
        itmManage.MenuItems.Add(itmMinutes)
        AddHandler itmMinutes.Click, AddressOf MenuClicked


        itmCashJournal.MenuItems.Add(itmPayments)
        itmCashJournal.MenuItems.Add("-")

            ' Cash Payment and Cash Receipt sit one level down, under the Payments and Receipts
            ' group items, which themselves open nothing.
            itmPayments.MenuItems.Add(itmPaymentsCash)
            AddHandler itmPaymentsCash.Click, AddressOf MenuClicked
            itmCashJournal.MenuItems.Add(itmReceipts)
        itmCashJournal.MenuItems.Add("-")
            itmReceipts.MenuItems.Add(itmReceiptsCash)
            AddHandler itmReceiptsCash.Click, AddressOf MenuClicked
            itmCashJournal.MenuItems.Add(itmJournalProcessing)
        AddHandler itmJournalProcessing.Click, AddressOf MenuClicked
        itmCashJournal.MenuItems.Add(itmBatchJournal)
        AddHandler itmBatchJournal.Click, AddressOf MenuClicked
        itmCashJournal.MenuItems.Add("-")
        itmCashJournal.MenuItems.Add(itmTransactionTemplates)
        AddHandler itmTransactionTemplates.Click, AddressOf MenuClicked
        itmCashJournal.MenuItems.Add(itmBankTransfer)
        AddHandler itmBankTransfer.Click, AddressOf MenuClicked
        itmCashJournal.MenuItems.Add(itmBankReconciliation)
        AddHandler itmBankReconciliation.Click, AddressOf MenuClicked

        itmReporting.MenuItems.Add(itmTransactionReporter)
        AddHandler itmTransactionReporter.Click, AddressOf MenuClicked
        itmReporting.MenuItems.Add(itmReportTool)
        AddHandler itmReportTool.Click, AddressOf MenuClicked

        itmAnalysis.MenuItems.Add(itmYieldAnalysis)
        AddHandler itmYieldAnalysis.Click, AddressOf MenuClicked
        itmAnalysis.MenuItems.Add(itmYieldAnalysisGraphs)
        AddHandler itmYieldAnalysisGraphs.Click, AddressOf MenuClicked
        itmAnalysis.MenuItems.Add("-")
        itmAnalysis.MenuItems.Add(itmMarketValueCharts)
        AddHandler itmMarketValueCharts.Click, AddressOf MenuClicked
        itmAnalysis.MenuItems.Add("-")
        itmAnalysis.MenuItems.Add(itmIncomeAnalysis)
        AddHandler itmIncomeAnalysis.Click, AddressOf MenuClicked
        itmAnalysis.MenuItems.Add(itmExpenseAnalysis)
        AddHandler itmExpenseAnalysis.Click, AddressOf MenuClicked


        itmTaxes.MenuItems.Add(itmIncomeTax)
        AddHandler itmIncomeTax.Click, AddressOf MenuClicked
        itmTaxes.MenuItems.Add(itmConsumptionTax)
        AddHandler itmConsumptionTax.Click, AddressOf MenuClicked


        itmSystemSetup.MenuItems.Add(itmOpeningBalances)
        AddHandler itmOpeningBalances.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add(itmGeneralLedger)
        AddHandler itmGeneralLedger.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add(itmAccountReferenceTable)
        AddHandler itmAccountReferenceTable.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add("-")
        itmSystemSetup.MenuItems.Add(itmBankAccounts)
        AddHandler itmBankAccounts.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add(itmNotesToAccounts)
        AddHandler itmNotesToAccounts.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add("-")
        itmSystemSetup.MenuItems.Add(itmAssetClasses)
        AddHandler itmAssetClasses.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add(itmAssetAllocationCategories)
        AddHandler itmAssetAllocationCategories.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add("-")
        itmSystemSetup.MenuItems.Add(itmBusinessCards)
        AddHandler itmBusinessCards.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add(itmExchanges)
        AddHandler itmExchanges.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add(itmGICSListing)
        AddHandler itmGICSListing.Click, AddressOf MenuClicked
        ' itmTaxes, whose Income and Consumption children were added above, becomes a submenu of
        ' System Setup rather than a top-level menu.
        itmSystemSetup.MenuItems.Add(itmTaxes)
        itmSystemSetup.MenuItems.Add("-")
        itmSystemSetup.MenuItems.Add(itmPaymentAndReceiptTypes)
        AddHandler itmPaymentAndReceiptTypes.Click, AddressOf MenuClicked
        itmSystemSetup.MenuItems.Add(itmCapitalGainsRules)
        AddHandler itmCapitalGainsRules.Click, AddressOf MenuClicked

        itmEnterDetails.MenuItems.Add(itmEnterDetailsDividends)
        AddHandler itmEnterDetailsDividends.Click, AddressOf MenuClicked
        itmEnterDetails.MenuItems.Add(itmEnterDetailsDistributions)
        AddHandler itmEnterDetailsDistributions.Click, AddressOf MenuClicked
        ' Enter Component Details is filled with its two children first and then attached under
        ' Housekeeping as a submenu.
        itmHousekeeping.MenuItems.Add(itmEnterDetails)

        itmHousekeeping.MenuItems.Add("-")
        itmHousekeeping.MenuItems.Add(itmRollover)
        AddHandler itmRollover.Click, AddressOf MenuClicked
        itmHousekeeping.MenuItems.Add(itmRolloverReversal)
        AddHandler itmRolloverReversal.Click, AddressOf MenuClicked
        itmHousekeeping.MenuItems.Add("-")
        itmHousekeeping.MenuItems.Add(itmBackup)
        AddHandler itmBackup.Click, AddressOf MenuClicked
        itmHousekeeping.MenuItems.Add(itmRestoreBackup)
        AddHandler itmRestoreBackup.Click, AddressOf MenuClicked

        itmHelp.MenuItems.Add(itmContents)
        AddHandler itmContents.Click, AddressOf MenuClicked
        itmHelp.MenuItems.Add(itmAbout)
        AddHandler itmAbout.Click, AddressOf MenuClicked

        ' MdiList makes WinForms append the list of open MDI child windows to the Window menu, so
        ' that menu needs no items or handler here.
        itmWindow.MdiList = True

        ' Top-level menus appear left to right in this order. OriginalItem matches top-level items
        ' by caption, so no two of them should share the same text.
        Me.MenuItems.Add(itmFile)
        Me.MenuItems.Add(itmManage)
        Me.MenuItems.Add(itmCashJournal)
        Me.MenuItems.Add(itmReporting)
        Me.MenuItems.Add(itmAnalysis)
        Me.MenuItems.Add(itmSystemSetup)
        Me.MenuItems.Add(itmHousekeeping)
        Me.MenuItems.Add(itmWindow)
        Me.MenuItems.Add(itmHelp)
    End Sub

    ''' <summary>
    ''' The menu tree is built before _form is assigned; that order is harmless because no click can
    ''' arrive while the object is being constructed.
    ''' </summary>
    Public Sub New(ByRef _frm As Form)
        Me.initialiseMenuItems()
        _form = _frm

    End Sub


    ''' <summary>
    ''' Under Mono a maximized child window makes the main form show a copy of this menu, with the
    ''' child's window menu in front: a copied item stands for the item at the same place here.
    ''' </summary>
    Private Function OriginalItem(ByVal argItem As MenuItem) As MenuItem
        ' A nested item is resolved by resolving its parent first, then taking the child at the
        ' same Index. For a copied "Save" under a copied "File", the copy of File matches itmFile
        ' by caption, and Save has Index 2 (Select Entity 0, separator 1), giving itmSave. An item
        ' that already belongs to this menu resolves to itself by the same route, since its
        ' top-level ancestor matches itself by caption.
        If TypeOf argItem.Parent Is MenuItem Then Return OriginalItem(CType(argItem.Parent, MenuItem)).MenuItems(argItem.Index)
        ' Top-level items are matched by Text rather than position because the copied bar has the
        ' child's window menu placed in front, which shifts the indexes.
        For Each objItem As MenuItem In Me.MenuItems
            If objItem.Text = argItem.Text Then Return objItem
        Next
        ' With no caption match the item passed in is returned unchanged, so the caller still gets
        ' a usable item to compare.
        Return argItem
    End Function

    ''' <summary>
    ''' Shared Click handler for the leaf items wired in initialiseMenuItems. Select Case True runs
    ''' the first Case whose Equals(sender) is True; for MenuItem that is a reference comparison,
    ''' which is why sender must first be mapped back to the field instance.
    ''' </summary>
    Public Sub MenuClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Swaps a copied item from the merged menu for the matching field of this menu; without it
        ' a click on a copy would match none of the Equals tests below.
        sender = OriginalItem(CType(sender, MenuItem))
        'Switch Directive
        Select Case True
            ' Select Entity: the entity is flagged closed before CloseEntity(False) is asked. When
            ' that returns True the global entity is cleared, the main form reloads, its menu bar
            ' is removed and the file name label is blanked; when it returns False those steps are
            ' skipped.
            Case itmSelect.Equals(sender)
                CurrentEntity.IsOpen = False
                If CType(_form, FrmMain).CloseEntity(False) Then
                    CurrentEntity = Nothing
                    CType(_form, FrmMain).Reload()
                    CType(_form, FrmMain).Menu = Nothing
                    CType(_form, FrmMain).lblFileName.Text = ""
                End If
            Case itmBusinessCards.Equals(sender)
                Me.Show(New FrmBusinessCards)
            ' Save: the confirmation appears only after SaveCurrentEntity returns; an exception
            ' from the save ends the handler before the message is shown.
            Case itmSave.Equals(sender)
                SaveCurrentEntity(False)
                MessageBox.Show("Entity file has been updated and saved.", _
                                "Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case itmExit.Equals(sender)
                ' Exit: only a Yes answer calls CloseEntity(True); No leaves the entity and the
                ' window as they are.
                Dim msgBoxResult As Windows.Forms.DialogResult
                msgBoxResult = MessageBox.Show("Are you sure you wish to Exit?", _
                                "Exit?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If msgBoxResult = Windows.Forms.DialogResult.Yes Then
                    CType(_form, FrmMain).CloseEntity(True)
                End If
            Case itmGeneralLedger.Equals(sender)
                Me.Show(New FrmGeneralLedger)
            Case itmReceiptsCash.Equals(sender)
                Me.Show(New FrmCashReceipt(""))
            Case itmPaymentsCash.Equals(sender)
                Me.Show(New FrmCashPayment(""))
            Case itmJournalProcessing.Equals(sender)
                Me.Show(New FrmGeneralJournal(""))
            Case itmBatchJournal.Equals(sender)
                Me.Show(New BatchJournalEntry)
            Case itmTransactionTemplates.Equals(sender)
                Me.Show(New FrmTransactionTemplates)
            Case itmBankAccounts.Equals(sender)
                Me.Show(New FrmBankAccounts)
            Case itmNotesToAccounts.Equals(sender)
                Me.Show(New FrmNotesToAccounts)

            Case itmConsumptionTax.Equals(sender)
                Me.Show(New FrmConsumptionTax)
            Case itmIncomeTax.Equals(sender)
                Me.Show(New FrmIncomeTax)
            Case itmPaymentAndReceiptTypes.Equals(sender)
                Me.Show(New FrmPaymentAndReceiptTypes)
            Case itmSettings.Equals(sender)
                Me.Show(New FrmSettings)
            Case itmActivate.Equals(sender)
                ' Activate: when CheckActivated reports an activation the user must confirm
                ' re-activation before the activator form opens; when it does not, the activator
                ' opens straight away.
                If CheckActivated() Then
                    If MessageBox.Show("This software has already been activated with user ID: " & ManageInvestRegistry.User_ID.ToString & vbCrLf & vbCrLf & _
                        "Do you wish to re-activate this software?", _
                        "Activation", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.Show(New FrmActualActivator)
                    End If
                Else
                    Me.Show(New FrmActualActivator)
                End If
            ' A click on the Manage menu itself refreshes the asset class submenus, the same work
            ' the Popup handlers below do.
            Case itmManage.Equals(sender)
                UpdateAssetClassItems()
            Case itmAssetAllocationCategories.Equals(sender)
                Me.Show(New FrmAssetAllocationList)
            Case itmExchanges.Equals(sender)
                Me.Show(New FrmExchanges)
            Case itmAssetClasses.Equals(sender)
                Me.Show(New FrmAssetClasses)
            Case itmGICSListing.Equals(sender)
                Me.Show(New FrmGICS)
            Case itmBankTransfer.Equals(sender)
                Me.Show(New FrmBankTransfer)

            Case itmRefreshSample.Equals(sender)

                Dim myLoadSamples As FrmLoadSamples
                myLoadSamples = New FrmLoadSamples
                ' The dialog result decides the outcome: OK closes the current entity through
                ' FrmMain exactly as Select Entity does, Yes clears the entity and resets the main
                ' form without calling CloseEntity, and any other result leaves the current entity
                ' open.
                Dim myReturn As DialogResult = myLoadSamples.ShowDialog()

                If myReturn = Windows.Forms.DialogResult.OK Then
                    CurrentEntity.IsOpen = False
                    If CType(_form, FrmMain).CloseEntity(False) Then
                        CurrentEntity = Nothing
                        CType(_form, FrmMain).Reload()
                        CType(_form, FrmMain).Menu = Nothing
                        CType(_form, FrmMain).lblFileName.Text = ""
                    End If

                ElseIf myReturn = Windows.Forms.DialogResult.Yes Then
                    ' This branch drops the entity without CloseEntity, so nothing CloseEntity
                    ' would do runs here; only the main form is reset.
                    CurrentEntity = Nothing
                    CType(_form, FrmMain).Reload()
                    CType(_form, FrmMain).Menu = Nothing
                    CType(_form, FrmMain).lblFileName.Text = ""

                End If


            Case itmReportTool.Equals(sender)
                ' The current entity is saved before the report tool opens.
                SaveCurrentEntity(False)
                Me.Show(New FrmReportTool)
            Case itmOpeningBalances.Equals(sender)
                Me.Show(New FrmOpeningBalances)
            Case itmCalendar.Equals(sender)
                Me.Show(New FrmCalendar)
            Case itmDefineAllocationTarget.Equals(sender)
                Me.Show(New FrmDefineTarget)
            Case itmDefineGICSTarget.Equals(sender)
                Me.Show(New FrmGICSTarget)
            Case itmMinutes.Equals(sender)
                Me.Show(New FrmMinutes)
            Case itmAbout.Equals(sender)
                Dim frmAbout As FrmAbout
                frmAbout = New FrmAbout()
                ' About is shown modally with ShowDialog, so this handler waits until it closes,
                ' unlike the forms passed to Show, which open as MDI children.
                frmAbout.ShowDialog()
            Case itmContents.Equals(sender)
                ' The help file is looked up in the folder of the running executable. When it is
                ' missing (or nothing can open it) the user is told so.
                Try
                    System.Diagnostics.Process.Start(Application.StartupPath + _
                            "\MInvestHelp.chm")
                Catch ex As System.ComponentModel.Win32Exception
                    MessageBox.Show("The help file " & Application.StartupPath & "\MInvestHelp.chm could not be opened." & vbCrLf & vbCrLf & ex.Message, "Help Not Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try

            Case itmBankReconciliation.Equals(sender)
                ' Show without Me calls the same private Show method, so these forms also go
                ' through FrmMain.ShowChild.
                Show(New FrmBankReconciliation)
            Case itmTransactionReporter.Equals(sender)
                Show(New FrmTransactionReporter)
            Case itmAccountReferenceTable.Equals(sender)
                Me.Show(New FrmAccountReferenceTable)
            Case itmMarkToMarket.Equals(sender)
                ' Mark to Market and Rollover open as wizards only after the open child windows
                ' pass the checks in their Validate methods below.
                ValidateMarkToMarket()
            Case itmCapitalGainsRules.Equals(sender)
                Show(New FrmCapitalGainsRulesAndCalculationsEditor)
            Case itmSplit.Equals(sender)
                Show(New FrmSplitConsolidation)
            Case itmDemerger.Equals(sender)
                Show(New FrmDemerger)
            Case itmBonusShares.Equals(sender)
                Show(New FrmBonusUnits)
            Case itmCapitalReturn.Equals(sender)
                Show(New FrmCapitalReturn)
            Case itmScripForScrip.Equals(sender)
                Show(New FrmScripForScrip)
            Case itmBackup.Equals(sender)
                Show(New FrmBackup)
            Case itmDepreciation.Equals(sender)
                Show(New FrmProcessDepreciation)
            Case itmRollover.Equals(sender)
                ValidateEndRollOver()
            Case itmRolloverReversal.Equals(sender)
                Show(New FrmReverseEndOfPeriod)
            Case itmImport.Equals(sender)
                Show(New FrmImportExportTransactions)
            Case itmExport.Equals(sender)
                Show(New FrmExportTransactions)
            Case itmRevaluations.Equals(sender)
                Show(New FrmAssetRevaluation)
            Case itmEnterDetailsDistributions.Equals(sender)
                ' Both Enter Component Details items open the same form; DividendDistribution, set
                ' before Show, tells it whether to work with distributions or dividends.
                Dim frmDetails As New FrmCompleteDetails
                frmDetails.DividendDistribution = DividendDistributionType.Distribution
                Show(frmDetails)
            Case itmEnterDetailsDividends.Equals(sender)
                Dim frmDetails As New FrmCompleteDetails
                frmDetails.DividendDistribution = DividendDistributionType.Dividend
                Show(frmDetails)
            Case itmIncomeAnalysis.Equals(sender)
                ' Income and Expense Analysis share one form, switched by AnalysisMode, which is
                ' set before the form is shown.
                Dim frmIncome As New FrmIncomeAndExpensesAnalysis
                frmIncome.AnalysisMode = AnalysisMode.Income
                Show(frmIncome)
            Case itmExpenseAnalysis.Equals(sender)
                Dim frmIncome As New FrmIncomeAndExpensesAnalysis
                frmIncome.AnalysisMode = AnalysisMode.Expense
                Show(frmIncome)
            Case itmRestoreBackup.Equals(sender)
                ' Restore runs in this order: the main form reference is handed over, the user
                ' picks the backup file, then the temporary folder is confirmed.
                Dim myRestoreBackup As New RestoreBackup
                myRestoreBackup.FrmMainRef = CType(_form, FrmMain)
                myRestoreBackup.ObtainFileToRestoreFrom()
                myRestoreBackup.ConfirmTempFolder()
            Case itmYieldAnalysis.Equals(sender)
                Show(New FrmYieldAnalysis)
            Case itmYieldAnalysisGraphs.Equals(sender)
                Show(New FrmYieldGraphs)
            Case itmMarketValueCharts.Equals(sender)
                Show(New FrmMarketValue)
            Case itmSaveAs.Equals(sender)
                SaveFileAs()
            Case itmCheckAllocationTarget.Equals(sender)
                Show(New FrmAllocationTargetCheck)
            Case itmCheckGICSTarget.Equals(sender)
                Show(New FrmCompareGICSTarget)
            Case Else
                MessageBox.Show(CType(sender, MenuItem).Text & " - clicked.  Function not yet implemented.", "Not Yet Implemented.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' Starts the Mark to Market wizard only when exactly one MDI child is open. Two or more
    ''' children bring up an error asking the user to close forms, and zero children do nothing at
    ''' all. The one open child is hidden when it is a FrmMainMenu or FrmMainMenuClassic; any other
    ''' single child stays visible while the wizard runs.
    ''' </summary>
    Private Sub ValidateMarkToMarket()
        If _form.MdiChildren.Length > 1 Then
            MessageBox.Show("Please close all open forms in Manage Invest and try again.", "Close Forms", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf _form.MdiChildren.Length = 1 Then
            ' With exactly one child this loop runs once, testing only that child's type.
            For Each Child As Form In _form.MdiChildren
                If TypeOf Child Is FrmMainMenu OrElse TypeOf Child Is FrmMainMenuClassic Then
                    Child.Hide()
                End If
            Next
            ' Pages run in the order they are added: the intro first, then pages one to four.
            Dim myWizard As New WizardController
            myWizard.Pages.Add(New FrmMarkToMarketIntro())
            myWizard.Pages.Add(New FrmMarkToMarketPageOne())
            myWizard.Pages.Add(New FrmMarkToMarketPageTwo())
            myWizard.Pages.Add(New FrmMarkToMarketPageThree())
            myWizard.Pages.Add(New FrmMarkToMarketPageFour())
            ' The wizard is parented to the main window and given FrmMain's MainMenu through
            ' MainMenuForm before it starts.
            myWizard.Parent = _form
            myWizard.MainMenuForm = CType(_form, FrmMain).MainMenu
            ' The main form's current menu is disposed before Start, so no menu bar is available
            ' while the wizard runs; _form.Menu must not be Nothing here or this line throws
            ' NullReferenceException.
            _form.Menu.Dispose()
            myWizard.Start()
        End If
    End Sub

    ''' <summary>
    ''' Same guard as ValidateMarkToMarket: more than one MDI child gives an error, none does
    ''' nothing, and exactly one is hidden if it is a main menu form before the Rollover wizard
    ''' starts.
    ''' </summary>
    Private Sub ValidateEndRollOver()
        If _form.MdiChildren.Length > 1 Then
            MessageBox.Show("Please close all open forms in Manage Invest and try again.", "Close Forms", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf _form.MdiChildren.Length = 1 Then
            For Each Child As Form In _form.MdiChildren
                If TypeOf Child Is FrmMainMenu OrElse TypeOf Child Is FrmMainMenuClassic Then
                    Child.Hide()
                End If
            Next

            ' One EndOfPeriod instance is passed to all four pages, so values a page sets on it
            ' are visible to the pages after it.
            Dim myEOP As New EndOfPeriod
            ' The entity's EndOfPeriodCollection is created here when it is missing, so it is
            ' non-null by the time the wizard starts.
            If GlobalValues.CurrentEntity.EndOfPeriodCollection Is Nothing Then
                GlobalValues.CurrentEntity.EndOfPeriodCollection = New EndOfPeriodCollection
            End If


            Dim myWizard As New WizardController
            myWizard.Pages.Add(New FrmRolloverPageOne(myEOP))
            myWizard.Pages.Add(New FrmRolloverPageTwo(myEOP))
            myWizard.Pages.Add(New FrmRolloverPageThree(myEOP))
            myWizard.Pages.Add(New FrmRolloverPageFour(myEOP))
            myWizard.Parent = _form
            ' As with Mark to Market, the wizard gets FrmMain's MainMenu before the current menu
            ' is disposed and the wizard started.
            myWizard.MainMenuForm = CType(_form, FrmMain).MainMenu
            _form.Menu.Dispose()
            myWizard.Start()
        End If
    End Sub

    ''' <summary>
    ''' Asks for a new .minv file and saves the current entity there; if the dialog returns anything
    ''' but OK, nothing is saved and the file name stays as it was.
    ''' </summary>
    Private Sub SaveFileAs()
        Dim mySaveFileDialog As SaveFileDialog
        mySaveFileDialog = New SaveFileDialog
        mySaveFileDialog.Title = "Save Entity As..."
        ' The text before the bar is the description the dialog shows; the pattern after it limits
        ' the listed files to .minv.
        mySaveFileDialog.Filter = "Entity File (*.minv) | *.minv"
        mySaveFileDialog.CheckPathExists = True

        If mySaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim myLastPos As Integer
            Dim myNewFileName As String
            Dim myNewPath As String

            ' Splits the chosen file name at the last backslash (or slash, as Mono's dialog gives).
            ' For example, "C:\Data\Fund.minv" gives path "C:\Data" and name "Fund.minv". A file in
            ' a drive root gives path "C:" with no trailing backslash.
            myLastPos = mySaveFileDialog.FileName.LastIndexOfAny("\/".ToCharArray)
            myNewFileName = mySaveFileDialog.FileName.Substring(myLastPos + 1)
            myNewPath = mySaveFileDialog.FileName.Substring(0, myLastPos)

            ' SaveCurrentEntityAs takes the folder and the file name as two separate values,
            ' produced by the split above.
            DataController.SaveCurrentEntityAs(myNewPath, myNewFileName)

            ' After saving, the main form's file name label is refreshed to show the new file.
            CType(_form, FrmMain).RefreshFileName()

        End If

    End Sub

    ''' <summary>
    ''' Single route for opening child forms: each form passed here goes to FrmMain.ShowChild, so
    ''' _form must be a FrmMain or the cast throws InvalidCastException.
    ''' </summary>
    Private Sub Show(ByVal Frm As Form)
        CType(_form, FrmMain).ShowChild(Frm)
    End Sub

#Region "Menu Items"
    ''' <summary>
    ''' Each item is created once with its caption. WithEvents allows Handles clauses such as the
    ''' Popup handlers below, while Click wiring is done with AddHandler in initialiseMenuItems.
    ''' </summary>
    Private WithEvents itmFile As New MenuItem("File")
    Private WithEvents itmSelect As New MenuItem("Select Entity")
    Private WithEvents itmSave As New MenuItem("Save")
    Private WithEvents itmSaveAs As New MenuItem("Save as...")
    Private WithEvents itmExport As New MenuItem("Export")
    Private WithEvents itmImport As New MenuItem("Import")
    Private WithEvents itmActivate As New MenuItem("Activate")
    Private WithEvents itmSettings As New MenuItem("Settings")
    Private WithEvents itmRefreshSample As New MenuItem("Refresh Sample")
    Private WithEvents itmExit As New MenuItem("Exit")

    ''' <summary>
    ''' Indentation in these declarations mirrors the submenu tree built by initialiseMenuItems; the
    ''' tree itself comes only from the Add calls there.
    ''' </summary>
    Private WithEvents itmManage As New MenuItem("Manage")
        Private WithEvents itmAddManage As New MenuItem("Add or Manage Assets")
            Private WithEvents itmAddPhysical As New MenuItem("Physical Assets")
            Private WithEvents itmAddFinancial As New MenuItem("Financial Assets")
        Private WithEvents itmSell As New MenuItem("Sell Assets")
            Private WithEvents itmSellPhysical As New MenuItem("Physical Assets")
            Private WithEvents itmSellFinancial As New MenuItem("Financial Assets")
        Private WithEvents itmRevaluations As New MenuItem("Asset Revaluations")
        Private WithEvents itmMarkToMarket As New MenuItem("Mark to Market")
        Private WithEvents itmDepreciation As New MenuItem("Depreciation Processing")
        Private WithEvents itmFinancialUtilities As New MenuItem("Corporate Actions")
            Private WithEvents itmBonusShares As New MenuItem("Bonus Units")
            Private WithEvents itmScripForScrip As New MenuItem("Scrip for Scrip")
            Private WithEvents itmSplit As New MenuItem("Split / Consolidation")
            Private WithEvents itmDemerger As New MenuItem("Demerger (Spin-off)")
            Private WithEvents itmCapitalReturn As New MenuItem("Capital Return")
        Private WithEvents itmCalendar As New MenuItem("Calendar")
        Private WithEvents itmTargets As New MenuItem("Target Levels")
            Private WithEvents itmAllocationTarget As New MenuItem("Asset Allocation Targets")
                Private WithEvents itmDefineAllocationTarget As New MenuItem("Define Asset Allocation Targets")
                Private WithEvents itmCheckAllocationTarget As New MenuItem("Compare Allocation Targets to Actual Investments")
            Private WithEvents itmGICSTarget As New MenuItem("GICS Weight Targets")
                Private WithEvents itmDefineGICSTarget As New MenuItem("Define GICS Weight Targets")
                Private WithEvents itmCheckGICSTarget As New MenuItem("Compare GICS Targets to Actual Investments")
        Private WithEvents itmMinutes As New MenuItem("Minutes of Meetings")
    Private WithEvents itmCashJournal As New MenuItem("Cash and Journal Processing")
        Private WithEvents itmPayments As New MenuItem("Payments")
            Private WithEvents itmPaymentsCash As New MenuItem("Cash Payment")
        Private WithEvents itmReceipts As New MenuItem("Receipts")
            Private WithEvents itmReceiptsCash As New MenuItem("Cash Receipt")
        Private WithEvents itmJournalProcessing As New MenuItem("Journal Processing")
        Private WithEvents itmBatchJournal As New MenuItem("Batch Journals")
        Private WithEvents itmTransactionTemplates As New MenuItem("Transaction Templates")
        Private WithEvents itmBankTransfer As New MenuItem("Bank Transfers")
        Private WithEvents itmBankReconciliation As New MenuItem("Bank Reconciliation")
    Private WithEvents itmReporting As New MenuItem("Reporting")
        Private WithEvents itmTransactionReporter As New MenuItem("Transaction Reporter")
        Private WithEvents itmReportTool As New MenuItem("Report Tool")
        Private WithEvents itmBatchReporter As New MenuItem("Batch Reporter")
    Private WithEvents itmAnalysis As New MenuItem("Analysis")
        Private WithEvents itmYieldAnalysis As New MenuItem("Yield Analysis")
        Private WithEvents itmYieldAnalysisGraphs As New MenuItem("Yield Analysis Graphs")
        Private WithEvents itmMarketValueCharts As New MenuItem("Market Value Charts")
        Private WithEvents itmIncomeAnalysis As New MenuItem("Income Analysis")
        Private WithEvents itmExpenseAnalysis As New MenuItem("Expense Analysis")
    Private WithEvents itmSystemSetup As New MenuItem("System Setup")
        Private WithEvents itmOpeningBalances As New MenuItem("Load Opening Balances")
        Private WithEvents itmGeneralLedger As New MenuItem("General Ledger of Accounts")
        Private WithEvents itmAccountReferenceTable As New MenuItem("Account Reference Table")
        Private WithEvents itmBankAccounts As New MenuItem("Bank Accounts")
        Private WithEvents itmNotesToAccounts As New MenuItem("Notes To Accounts")
        Private WithEvents itmAssetClasses As New MenuItem("Asset Classes")
        Private WithEvents itmAssetAllocationCategories As New MenuItem("Asset Allocation Categories")
        Private WithEvents itmBusinessCards As New MenuItem("Business Cards")
        Private WithEvents itmExchanges As New MenuItem("Exchanges")
        Private WithEvents itmGICSListing As New MenuItem("GICS")
        Private WithEvents itmTaxes As New MenuItem("Taxes")
            Private WithEvents itmIncomeTax As New MenuItem("Income Taxes")
            Private WithEvents itmConsumptionTax As New MenuItem("Consumption Taxes")
        Private WithEvents itmPaymentAndReceiptTypes As New MenuItem("Payment and Receipt Types")
        Private WithEvents itmCapitalGainsRules As New MenuItem("Capital Gains Calculation Rules")
    Private WithEvents itmHousekeeping As New MenuItem("Housekeeping")
        Private WithEvents itmEnterDetails As New MenuItem("Enter Component Details")
            Private WithEvents itmEnterDetailsDividends As New MenuItem("Past Dividends")
            Private WithEvents itmEnterDetailsDistributions As New MenuItem("Past Distributions")
        Private WithEvents itmRollover As New MenuItem("Rollover")
        Private WithEvents itmRolloverReversal As New MenuItem("Rollover Reversals")
        Private WithEvents itmBackup As New MenuItem("Backup")
        Private WithEvents itmRestoreBackup As New MenuItem("Restore From Backup")

    Private WithEvents itmWindow As New MenuItem("Window")

    Private WithEvents itmHelp As New MenuItem("Help")
        Private WithEvents itmContents As New MenuItem("Contents")
        Private WithEvents itmAbout As New MenuItem("About")
#End Region

    Private PhysicalAssetTypeList As New ArrayList
    Private FinancialAssetTypeList As New ArrayList

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Refills the asset class lists each time Add or Manage Assets opens, so classes added or
    ''' removed since the last look are shown.
    ''' </summary>
    Private Sub itmAddManage_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles itmAddManage.Popup
        UpdateAssetClassItems()
    End Sub

    ''' <summary>
    ''' Sell Assets gets the same refresh on opening, because both submenus are rebuilt together.
    ''' </summary>
    Private Sub itmSell_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles itmSell.Popup
        UpdateAssetClassItems()
    End Sub

    ''' <summary>
    ''' Rebuilds the four asset class submenus from CurrentEntity.AssetClassCollection.
    ''' CurrentEntity must be set; with no entity loaded the copy below throws
    ''' NullReferenceException.
    ''' </summary>
    Private Sub UpdateAssetClassItems()
        ' All four lists are emptied first, so repeated popups do not pile up duplicate entries.
        itmAddFinancial.MenuItems.Clear()
        itmAddPhysical.MenuItems.Clear()
        itmSellFinancial.MenuItems.Clear()
        itmSellPhysical.MenuItems.Clear()

        Dim myMenuItemAdd As MenuItem = Nothing
        Dim myMenuItemAddPhysical As MenuItem = Nothing
        Dim myMenuItemSell As MenuItem = Nothing
        Dim myMenuItemSellPhysical As MenuItem = Nothing
        Dim myAssetClassCollection As ArrayList

        ' A copy of the items is sorted, leaving the entity's own collection in its order;
        ' ArrayList.Sort needs the AssetClass items to be mutually comparable and throws
        ' InvalidOperationException otherwise.
        myAssetClassCollection = New ArrayList(CurrentEntity.AssetClassCollection.Items)
        myAssetClassCollection.Sort()
        For Each myAssetClass As AssetClass In myAssetClassCollection
            ' Undefined classes get no entry in any submenu.
            If Not myAssetClass.Undefined Then
                ' Standard and derivative financial classes go to both the Add and Sell financial
                ' lists; Physical classes go to both physical lists; any other type, such as Cash,
                ' appears in neither.
                If myAssetClass.AssetClassType = AssetClassType.StandardFinancial OrElse _
               myAssetClass.AssetClassType = AssetClassType.DerivativeFinancial Then
                    ' Captions are "Number - Name" with each & doubled, since a single & in a menu
                    ' caption marks a shortcut letter. Class 12 named "Bonds & Notes" gets "12 -
                    ' Bonds && Notes", displayed as "12 - Bonds & Notes". Add and Sell need
                    ' separate MenuItem objects because an item can sit in only one parent menu.
                    myMenuItemAdd = New MenuItem(myAssetClass.Number & " - " & myAssetClass.Name.Replace("&", "&&"))
                    AddHandler myMenuItemAdd.Click, AddressOf AddFinancialClicked
                    myMenuItemSell = New MenuItem(myAssetClass.Number & " - " & myAssetClass.Name.Replace("&", "&&"))
                    AddHandler myMenuItemSell.Click, AddressOf SellFinancialClicked
                    If Not itmAddFinancial.MenuItems.Contains(myMenuItemAdd) Then itmAddFinancial.MenuItems.Add(myMenuItemAdd)
                    If Not itmSellFinancial.MenuItems.Contains(myMenuItemSell) Then itmSellFinancial.MenuItems.Add(myMenuItemSell)
                ElseIf myAssetClass.AssetClassType = AssetClassType.Physical Then
                    myMenuItemAddPhysical = New MenuItem(myAssetClass.Number & " - " & myAssetClass.Name.Replace("&", "&&"))
                    AddHandler myMenuItemAddPhysical.Click, AddressOf AddPhysicalClicked
                    myMenuItemSellPhysical = New MenuItem(myAssetClass.Number & " - " & myAssetClass.Name.Replace("&", "&&"))
                    AddHandler myMenuItemSellPhysical.Click, AddressOf SellPhysicalClicked
                    If Not itmAddPhysical.MenuItems.Contains(myMenuItemAddPhysical) Then itmAddPhysical.MenuItems.Add(myMenuItemAddPhysical)
                    If Not itmSellPhysical.MenuItems.Contains(myMenuItemSellPhysical) Then itmSellPhysical.MenuItems.Add(myMenuItemSellPhysical)
                End If
            End If
            ' DoEvents lets the window process pending messages after each class while the lists
            ' are being built.
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Opens the sell screen for the financial class named in the clicked caption; the class is
    ''' looked up again when the item is clicked, not taken from the menu build.
    ''' </summary>
    Private Sub SellFinancialClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim myLine As String
        Dim myTypeNumber As String

        ' The doubled && is turned back into a single &, so the window title below shows the real
        ' class name.
        myLine = CType(sender, MenuItem).Text.Replace("&&", "&")
        ' Takes everything before the first " - ", e.g. "12 - Bonds & Notes" gives "12". The text
        ' always holds that separator because UpdateAssetClassItems builds it that way. Without
        ' it, IndexOf returns -1 and Substring throws ArgumentOutOfRangeException. A class number
        ' that itself contains " - " would be cut short.
        myTypeNumber = myLine.Substring(0, myLine.IndexOf(" - "))

        ' GetByTypeNumber finds the class by the parsed number in the current entity; its type
        ' then selects the form.
        Select Case CurrentEntity.AssetClassCollection.GetByTypeNumber(myTypeNumber).AssetClassType
            Case AssetClassType.StandardFinancial
                Dim myFrm As New FrmSellFinancialStandard
                myFrm.Text = "Sell " & myLine
                myFrm.AssetClassNumber = myTypeNumber
                Show(myFrm)
            Case AssetClassType.DerivativeFinancial
                Dim myMessage As String
                ' Derivatives get this note first and then the same standard sell form as standard
                ' financial classes; any other class type opens nothing.
                myMessage = "Please note that only Derivatives which have been bought are listed for sale through this screen." & ControlChars.NewLine & ControlChars.NewLine & _
                    "To sell a derivative created (such as Writing an Option) please go to Add / Manage " & CurrentEntity.AssetClassCollection.GetByTypeNumber(myTypeNumber).Name & "."
                MessageBox.Show(myMessage, "Only existing can be sold", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim myFrm As New FrmSellFinancialStandard
                myFrm.Text = "Sell " & myLine
                myFrm.AssetClassNumber = myTypeNumber
                Show(myFrm)
        End Select
    End Sub

    ''' <summary>
    ''' Physical counterpart of SellFinancialClicked: only a class whose type is Physical at click
    ''' time opens FrmSellPhysicalStandard; other types do nothing.
    ''' </summary>
    Private Sub SellPhysicalClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim myLine As String
        Dim myTypeNumber As String

        myLine = CType(sender, MenuItem).Text
        ' The number is cut at the first " - ", as in SellFinancialClicked; for "7 - Plant &&
        ' Tools" it gives "7".
        myTypeNumber = myLine.Substring(0, myLine.IndexOf(" - "))

        Select Case CurrentEntity.AssetClassCollection.GetByTypeNumber(myTypeNumber).AssetClassType
            Case AssetClassType.Physical
                Dim myFrm As New FrmSellPhysicalStandard
                ' The title gets the caption with single &, while Heading receives the caption
                ' text exactly as it was built.
                myFrm.Text = "Sell " & myLine.Replace("&&", "&")
                myFrm.Heading = myLine
                myFrm.AssetClassNumber = myTypeNumber
                Show(myFrm)
        End Select
    End Sub

    ''' <summary>
    ''' Standard financial classes open the standard add/manage form and derivative classes the
    ''' derivative form; the caption with &amp; restored becomes the title, for example "Add /
    ''' Manage 12 - Bonds &amp; Notes".
    ''' </summary>
    Private Sub AddFinancialClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim myLine As String
        Dim myTypeNumber As String

        myLine = CType(sender, MenuItem).Text.Replace("&&", "&")
        myTypeNumber = myLine.Substring(0, myLine.IndexOf(" - "))

        Select Case CurrentEntity.AssetClassCollection.GetByTypeNumber(myTypeNumber).AssetClassType
            Case AssetClassType.StandardFinancial
                Dim myFrm As New FrmAddManageFinancialStandard
                myFrm.Text = "Add / Manage " & myLine
                myFrm.AssetClassNumber = myTypeNumber
                Show(myFrm)
            Case AssetClassType.DerivativeFinancial
                Dim myFrm As New FrmAddManageFinancialDerivative
                myFrm.Text = "Add / Manage " & myLine
                myFrm.AssetClassNumber = myTypeNumber
                Show(myFrm)
            ' Cash and Physical classes open nothing from the financial submenu.
            Case AssetClassType.Cash
            Case AssetClassType.Physical
        End Select
    End Sub


    ''' <summary>
    ''' Only a class that is Physical at click time opens the physical add/manage form; any other
    ''' type shows an error, which can arise when the class type no longer matches the submenu the
    ''' item was built under.
    ''' </summary>
    Private Sub AddPhysicalClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim myLine As String
        Dim myTypeNumber As String

        myLine = CType(sender, MenuItem).Text.Replace("&&", "&")
        myTypeNumber = myLine.Substring(0, myLine.IndexOf(" - "))

        Select Case CurrentEntity.AssetClassCollection.GetByTypeNumber(myTypeNumber).AssetClassType
            Case AssetClassType.Physical
                Dim myFrm As New FrmAddManagePhysicalStandard
                myFrm.Text = "Add / Manage " & myLine
                ' The heading uses the class name from the collection without its number, while
                ' the title keeps the full caption.
                myFrm.Heading = "Add / Manage " & CurrentEntity.AssetClassCollection.GetByTypeNumber(myTypeNumber).Name
                myFrm.AssetClassNumber = myTypeNumber
                Show(myFrm)
            Case Else
                MessageBox.Show("This is not Asset Class is not for Physical Assets.", "Incorrect Asset Class Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub


    'Checks to see if the software has been activated
    Private Function CheckActivated() As Boolean
        ' Any exception while reading the stored activation date falls to the Catch and counts as
        ' not activated, so the Activate item then opens the activator without asking.
        Try
            'If activation date has not yet had a value set, then activation 
            'must not have been performed.  Same check done for an activation date
            'set as a future date.
            If ManageInvestRegistry.Activation_Date = Nothing OrElse _
                ManageInvestRegistry.Activation_Date > Today.Date Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
