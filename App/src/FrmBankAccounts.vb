''' -----------------------------------------------------------------------------
''' <summary>
''' Enables the management of Bank Accounts
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
Public Class FrmBankAccounts
    Inherits System.Windows.Forms.Form

#Region " Code Added by the Windows Form Designer! "

    ''' <summary>
    ''' Utilities.SetToLocal runs after InitializeComponent, so it acts on controls that already
    ''' exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Utilities.SetToLocal(Me)
    End Sub

#End Region

#Region " Variables "

    ''' <summary>
    ''' Backs the Mode property; the Mode setter changes button visibility and list or group
    ''' enabling before storing the value here.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' The account whose details are loaded into grpMain, or Nothing while adding or when nothing
    ''' is selected. CreateBankAccount and SaveChanges use it to tell an edit from an add: for an
    ''' edit the GL account number is copied from it, and it is left out when searching for another
    ''' primary account.
    ''' </summary>
    Private objCurrentBank As BankAccount

#End Region

#Region " Properties "

    ''' <summary>
    ''' A text snapshot of the controls from Utilities.ControlState, taken when a record is loaded
    ''' or the add form is cleared. Handlers compare it with a fresh snapshot of grpMain to detect
    ''' unsaved edits; Nothing means there is no baseline, so no save prompt is shown.
    ''' </summary>
    Private StrFormState As String

    ''' <summary>
    ''' Plain wrapper over StrFormState; setting it to Nothing turns off the unsaved-changes prompt
    ''' until the next snapshot.
    ''' </summary>
    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

#End Region

#Region " Event Handlers "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles loading of the form
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub FrmBankAccounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is filled before the mode is set, and View mode leaves grpMain disabled until
        ' an account is picked from the list.
        Utilities.CascadeHelp(Me, "BankAccounts.htm")
        Call DrawList()

        Mode = FormMode.View
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the exit button/event
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' A prompt appears only if a baseline snapshot exists and grpMain now differs from it. Yes
        ' saves first, No drops the baseline, and Cancel leaves the form open without closing.
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim intAnswer As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If intAnswer = DialogResult.Yes Then
                    ' SaveChanges writes to the collection only when objCurrentBank is set, so
                    ' while a new account is being added this call stores nothing.
                    Call SaveChanges(BlnDrawTree:=True)
                ElseIf intAnswer = DialogResult.No Then
                    FormState = Nothing
                ElseIf intAnswer = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        ' Reached after Yes or No, or when there were no edits to warn about.
        Me.Close()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the Add New button
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click

        ' This is the same unsaved-changes check as on exit, so edits to the shown account are not
        ' lost when starting a new one.
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim intAnswer As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If intAnswer = DialogResult.Yes Then
                    Call SaveChanges(BlnDrawTree:=True)
                ElseIf intAnswer = DialogResult.No Then
                    FormState = Nothing
                ElseIf intAnswer = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If


        ' Add mode shows only the Add and Cancel buttons and locks the list, so the selection
        ' cannot change while a new record is being entered.
        Mode = FormMode.Add

        ' Clearing this makes CreateBankAccount treat the input as a new account: no GL number is
        ' copied, and every existing account is considered in the primary search.
        objCurrentBank = Nothing

        Call Utilities.ClearControls(grpMain)
        txtFinancialInstitutionName.Focus()

        ' The baseline is taken after the controls are cleared, so leaving an untouched empty add
        ' form later raises no save prompt.
        FormState = Utilities.ControlState(grpMain)

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the Cancel button/event
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Cancel returns to View mode and discards the entered values without saving anything.
        Mode = FormMode.View

        grpMain.Enabled = False
        objCurrentBank = Nothing
        Call Utilities.ClearControls(grpMain)
        ' With no baseline left, the discarded input cannot trigger a save prompt later.
        FormState = Nothing
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the Add button/event
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Four fields are required and are checked in this order; the first blank one gets a
        ' message and the focus. Bank code and SWIFT code are optional.
        If txtFinancialInstitutionName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Institution Name.", "No Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtFinancialInstitutionName.Focus()
            Exit Sub
        End If
        If txtAccountName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Account Name.", "No Account Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtAccountName.Focus()
            Exit Sub
        End If
        If txtAccountNumber.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Account Number.", "No Account Number Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtAccountNumber.Focus()
            Exit Sub
        End If
        If txtBranch.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Branch name.", "No Branch Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtBranch.Focus()
            Exit Sub
        End If

        ' A new account counts as a duplicate only when all four fields match, comparing in upper
        ' case with the input trimmed. For example, an input of " first bank " matches a stored
        ' "First Bank", because both become "FIRST BANK".
        For Each objBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            With objBank
                If .FinancialInstitution.ToUpper.Equals(txtFinancialInstitutionName.Text.Trim.ToUpper) AndAlso .Name.ToUpper.Equals(txtAccountName.Text.Trim.ToUpper) AndAlso .AccountNumber.ToUpper.Equals(txtAccountNumber.Text.Trim.ToUpper) AndAlso .Branch.ToUpper.Trim.Equals(txtBranch.Text.Trim.ToUpper) Then
                    '-- Duplicate found
                    MessageBox.Show("There is already a Bank Account with exactly the same details.  This is a duplicate, and cannot be added.", "Duplicate.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End With
        Next

        ' CreateBankAccount builds the object from the fields and resolves the primary flag, which
        ' may show its own prompts.
        Dim objAccount As BankAccount = CreateBankAccount()

        '-  Warn if another Account is elected as Primary - find it and make sure that we want to change it.
        For Each objBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            ' If the box is still ticked while an existing account is primary, the user chooses to
            ' add the account as non-primary (the box is unticked and redrawn at once) or to
            ' abandon the add.
            If objBank.IsPrimary AndAlso chkPrimary.Checked Then
                Dim blnAnswer As Boolean = (MessageBox.Show("This bank account has been designated as the primary bank account, but there is already another bank account defined as primary." & vbCrLf & vbCrLf & "Add this account as non-primary?", "Cannot have two primary bank accounts.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
                If blnAnswer Then
                    chkPrimary.Checked = False
                    chkPrimary.Refresh()
                Else
                    Exit Sub
                End If
            End If
        Next objBank

        ' The checkbox, as it stands after both primary checks, sets the final flag on the new
        ' account.
        objAccount.IsPrimary = chkPrimary.Checked

        ctrAttachments.AttachItems(objAccount)

        ' The account is added before AddDefaultCard runs, so a card created there sets
        ' BusinessCardID on the object already held in the collection.
        GlobalValues.CurrentEntity.BankAccountCollection.Add(objAccount)
        AddDefaultCard(objAccount)

        ' The form returns to View mode, and the list is rebuilt so the new account appears in it.
        Call Utilities.ClearControls(grpMain)
        grpMain.Enabled = False
        Mode = FormMode.View
        DrawList()

        objCurrentBank = Nothing

        ' Clearing the baseline means the emptied form is not treated as edited.
        FormState = Nothing

    End Sub

    ''' <summary>
    ''' Runs only when the account has no card ID or its ID matches no card. A Company card matches
    ''' on card name equal to the account name, or on company name equal to the institution. An
    ''' Individual card matches on card name, first name or surname. All comparisons are in upper
    ''' case. If nothing matches, the user may have a Company card created that is named after the
    ''' institution and linked to the account.
    ''' </summary>
    Private Sub AddDefaultCard(ByVal argAccount As BankAccount)
        Dim blnCardExists As Boolean = False
        Dim strFI As String = argAccount.FinancialInstitution
        ' OrElse short-circuits, so GetCardByID is not called when the ID is blank.
        If argAccount.BusinessCardID.Trim.Length = 0 OrElse GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argAccount.BusinessCardID) Is Nothing Then
            For Each objCard As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.Items
                Select Case objCard.CardType
                    Case BusinessCardType.Business
                        Dim objComp As Company = CType(objCard, Company)
                        ' For example, institution "First Bank" and a Company card whose company
                        ' name is "FIRST BANK" count as a match, so no card is proposed.
                        If (objComp.CardName.Trim.ToUpper.Equals(argAccount.Name.Trim.ToUpper)) OrElse (objComp.CompanyName.ToUpper.Equals(strFI.Trim.ToUpper)) Then
                            blnCardExists = True
                        End If
                    Case BusinessCardType.Individual
                        Dim objInd As Individual = CType(objCard, Individual)
                        ' An individual whose first name or surname equals the institution name
                        ' also counts as an existing card.
                        If (objInd.CardName.Trim.ToUpper.Equals(argAccount.Name.Trim.ToUpper)) OrElse (objInd.Firstname.ToUpper.Equals(strFI.Trim.ToUpper)) OrElse (objInd.Surname.ToUpper.Equals(strFI.Trim.ToUpper)) Then
                            blnCardExists = True
                        End If
                End Select
            Next
            ' This prompt appears only when no card matched.
            If Not blnCardExists Then
                '-  Propose adding a Company card for the Financial Institution
                If System.Windows.Forms.MessageBox.Show("It appears that there is currently no Business Card for this Financial Institution." & vbCrLf & vbCrLf & "Would you like Manage Invest to automatically create and link a Business Card to this Bank account, with the following details? " & vbCrLf & "Card Name: " & strFI.Trim() & vbCrLf & "Company: " & strFI.Trim() & vbCrLf, "Add Card?", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    '-  Create company
                    Dim newComp As New Company()
                    newComp.CardName = strFI.Trim()
                    newComp.CompanyName = strFI.Trim()
                    ' The object returned by Add supplies the ID stored on the account, and the
                    ' card control is pointed at the new card so it shows the link.
                    argAccount.BusinessCardID = GlobalValues.CurrentEntity.BusinessCardCollection.Add(newComp).ID
                    bclBusinessCard.Card = newComp
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a new BankAccount from the text boxes, passing "0000" as the fixed fifth argument.
    ''' txtGLAccount is not read, so for an edit the GL number is taken from the shown account
    ''' instead.
    ''' </summary>
    Private Function CreateBankAccount() As BankAccount
        'Create account from GUI dialog
        Dim objAccount As New BankAccount(txtFinancialInstitutionName.Text.Trim, txtAccountNumber.Text.Trim, txtAccountName.Text.Trim, txtBranch.Text.Trim, "0000", txtBankCode.Text, txtSwiftCode.Text)
        If Not objCurrentBank Is Nothing Then
            objAccount.GLAccountNumber = objCurrentBank.GLAccountNumber
        End If
        ' If the box is unticked, other accounts are searched for a primary one. If none is found,
        ' the box is forced on. For example, unticking the only primary account while editing it
        ' finds no other primary, so the box is ticked again and one primary account remains.
        If Not chkPrimary.Checked Then
            'Check that there is a Primary account elected
            Dim blnPrimaryFound As Boolean = False
            For Each objBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                If objBank.IsPrimary AndAlso Not objBank.Equals(objCurrentBank) Then
                    blnPrimaryFound = True
                End If
            Next
            If Not blnPrimaryFound Then
                System.Windows.Forms.MessageBox.Show("You must have at least one bank account set as the Primary Bank Account." & vbCrLf & "Therefore, this bank account will be set as the Primary Bank Account." & vbCrLf & vbCrLf & "If you wish to change this you may do so by selecting another bank account as the Primary Bank Account.", "Primary Bank Account", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                chkPrimary.Checked = True
            End If

        End If

        ' When ticked, the last other primary account in the collection is taken as the old
        ' primary, and the user is asked to move the flag to this account.
        If chkPrimary.Checked Then
            'Confirm with user that they want to change the account to primary
            Dim objOldPrimary As BankAccount
            For Each objBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                If Not objBank.Equals(objCurrentBank) Then
                    If objBank.IsPrimary Then
                        objOldPrimary = objBank
                    End If
                End If
            Next
            If Not objOldPrimary Is Nothing Then
                If (MessageBox.Show(objOldPrimary.ToString & " is currently designated as the Primary Bank Account." & vbCrLf & vbCrLf & "There can only be one Primary Bank Account at a time, and you have ticked to designate " & objAccount.ToString & " as primary." & vbCrLf & vbCrLf & "Do you wish to change the Primary Bank Account from " & objOldPrimary.ToString & " to " & objAccount.ToString & "?", "Change Primary Bank Account?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                    ' The old account's flag is cleared on the object held in the collection, so
                    ' the change happens before the new account is added or updated.
                    objOldPrimary.IsPrimary = False
                    objAccount.IsPrimary = True

                End If
            Else
                ' No other primary account exists, so the checkbox value is used directly.
                objAccount.IsPrimary = chkPrimary.Checked
            End If
        Else
            objAccount.IsPrimary = chkPrimary.Checked
        End If

        ' The card link comes from the card control; an empty string is stored when no card is
        ' shown.
        If Not bclBusinessCard.Card Is Nothing Then
            objAccount.BusinessCardID = bclBusinessCard.Card.ID
        Else
            objAccount.BusinessCardID = ""
        End If

        ' The attachments shown in ctrAttachments are linked to the new object.
        ctrAttachments.AttachItems(objAccount)

        Return objAccount
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the event when a new item is selected from the list
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub lstBankAccounts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBankAccounts.SelectedIndexChanged

        ' With unsaved edits, Yes saves before the new selection is shown, No discards the edits,
        ' and Cancel keeps the old account on screen.
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim intAnswer As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If intAnswer = DialogResult.Yes Then
                    ' The clicked item is captured first, because SaveChanges rebuilds the list
                    ' and the selection is lost.
                    Dim objClicked As Object = lstBankAccounts.SelectedItem
                    Call SaveChanges(BlnDrawTree:=True)
                    ' The save redraws the list, so the clicked account is selected again to be shown below.
                    RemoveHandler lstBankAccounts.SelectedIndexChanged, AddressOf lstBankAccounts_SelectedIndexChanged
                    lstBankAccounts.SelectedItem = objClicked
                    AddHandler lstBankAccounts.SelectedIndexChanged, AddressOf lstBankAccounts_SelectedIndexChanged
                ElseIf intAnswer = DialogResult.No Then
                    FormState = Nothing
                ElseIf intAnswer = DialogResult.Cancel Then
                    ' On Cancel, the previous account is reselected with the handler detached, so
                    ' the unsaved edits stay in the controls.
                    If Not objCurrentBank Is Nothing Then
                        RemoveHandler lstBankAccounts.SelectedIndexChanged, AddressOf lstBankAccounts_SelectedIndexChanged
                        lstBankAccounts.SelectedItem = objCurrentBank
                        AddHandler lstBankAccounts.SelectedIndexChanged, AddressOf lstBankAccounts_SelectedIndexChanged
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' The details are reset before ShowBankAccount sets objCurrentBank again. For an item that
        ' is not a BankAccount, objCurrentBank stays Nothing and the attachments control is linked
        ' to Nothing.
        lblBankDetails.Text = ""
        objCurrentBank = Nothing
        If Not lstBankAccounts.SelectedItem Is Nothing Then
            ' Selecting an account enables grpMain even in View mode; editing an existing account
            ' happens here rather than in a separate edit mode.
            grpMain.Enabled = True
            If TypeOf (lstBankAccounts.SelectedItem) Is BankAccount Then
                Call ShowBankAccount(CType(lstBankAccounts.SelectedItem, BankAccount))
            Else
                MessageBox.Show("This item has an unexpected type: " & lstBankAccounts.SelectedItem.GetType.ToString, "Cannot Display", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ctrAttachments.SetLinkedObject(CType(objCurrentBank, ManageInvestObjectBase))
            ' The baseline is taken from grpMain after the fields are filled, and replaces the
            ' whole-form snapshot set by ShowBankAccount.
            FormState = Utilities.ControlState(grpMain)
        Else
            Call Utilities.ClearControls(grpMain)
            grpMain.Enabled = False
            FormState = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Copies the account's fields into the controls and makes it the current account. The balance
    ''' comes from the linked GL account, formatted as local currency with 2 decimals, and is blank
    ''' when no GL account matches.
    ''' </summary>
    Private Sub ShowBankAccount(ByVal argBank As BankAccount)
        With argBank
            objCurrentBank = argBank
            lblBankDetails.Text = .ToString()

            txtAccountName.Text = .Name

            txtAccountNumber.Text = .AccountNumber

            txtBranch.Text = .Branch

            txtFinancialInstitutionName.Text = .FinancialInstitution

            txtGLAccount.Text = .GLAccountNumber

            chkPrimary.Checked = .IsPrimary

            txtBankCode.Text = .BankCode
            txtSwiftCode.Text = .SWIFTCode

            Dim objGL As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(.GLAccountNumber)
            If Not objGL Is Nothing Then
                cbxCurrentBalance.Text = Utilities.FormatAsLocalCurrency(objGL.CurrentBalance, 2)
            Else
                cbxCurrentBalance.Text = ""
            End If


            ' The card control shows whatever card GetCardByID returns for the stored ID.
            bclBusinessCard.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(.BusinessCardID)

        End With

        ' Writes the backing field directly, with a snapshot of the whole form rather than
        ' grpMain.
        StrFormState = Utilities.ControlState(Me)

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the save button/event
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' When an account is shown, its edits are written into the collection and then the entity
        ' is persisted. Otherwise the entity is only persisted, and a confirmation message is
        ' shown.
        If Not objCurrentBank Is Nothing Then
            SaveChanges(True)
            Call Controller.SaveCurrentEntity(False)
        Else
            Call Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Clearing the baseline stops the just-saved state from triggering another prompt.
        FormState = Nothing

    End Sub

#End Region

#Region " Methods "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the changes to the current Bank Account
    ''' </summary>
    ''' <param name="BlnDrawTree"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)

        ' Only acts when an account is shown. The replacement object from CreateBankAccount
        ' receives the shown account's IdNo and Prefix before being passed to Update and UpdateGL.
        If Not objCurrentBank Is Nothing Then
            Dim objAccount As BankAccount = CreateBankAccount()
            objAccount.IdNo = objCurrentBank.IdNo
            objAccount.Prefix = objCurrentBank.Prefix

            If Not bclBusinessCard.Card Is Nothing Then
                objAccount.BusinessCardID = bclBusinessCard.Card.ID
            Else
                objAccount.BusinessCardID = ""
            End If

            GlobalValues.CurrentEntity.BankAccountCollection.Update(objAccount)
            GlobalValues.CurrentEntity.BankAccountCollection.UpdateGL(objAccount)

            Call Utilities.ClearControls(grpMain)

            objCurrentBank = Nothing
            FormState = Nothing

            ' Callers that pass True get a rebuilt list and View mode; the selection handler
            ' depends on this rebuild when it restores the clicked item.
            If BlnDrawTree Then
                DrawList()
                Mode = FormMode.View
            End If
        End If
        ' These resets run even when no account was current, so every call ends with no current
        ' account and no baseline.
        StrFormState = Utilities.ControlState(Me)
        objCurrentBank = Nothing

        FormState = Nothing

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Sets the mode of the form
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Property Mode() As FormMode
        Get
            Return Me.enuMode
        End Get
        Set(ByVal Value As FormMode)

            ' Add mode shows only Add and Cancel, locks the list and opens a cleared grpMain. View
            ' mode shows the other four buttons, unlocks the list and disables grpMain. Any other
            ' FormMode value changes no controls and is only stored.
            Select Case Value
                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False

                    lstBankAccounts.Enabled = False


                    Call Utilities.ClearControls(grpMain)
                    grpMain.Enabled = True

                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    lstBankAccounts.Enabled = True
                    grpMain.Enabled = False


            End Select

            Me.enuMode = Value

        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Draws the Bank Account selection listbox
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub DrawList()
        ' The list holds the BankAccount objects themselves, added in collection order;
        ' lstBankAccounts_DrawItem relies on that order.
        lstBankAccounts.Items.Clear()

        For Each objAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items

            lstBankAccounts.Items.Add(objAccount)

        Next
    End Sub

#End Region

    ''' <summary>
    ''' Owner-draws each list row. The account is found by using e.Index as a position in the
    ''' collection's items, which matches because DrawList adds the items in the same order. Index
    ''' -1 leaves objAccount as Nothing, so only the background and focus rectangle are drawn. The
    ''' primary account is drawn in bold, the others in regular 8-point sans-serif black text at the
    ''' row's top-left. The font and brush are disposed after each row.
    ''' </summary>
    Private Sub lstBankAccounts_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstBankAccounts.DrawItem
        Dim arrAccounts() As Object = GlobalValues.CurrentEntity.BankAccountCollection.Items.ToArray()

        Dim objAccount As BankAccount
        For Each objBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If e.Index <> -1 Then
                If CType(arrAccounts(e.Index), BankAccount).Equals(objBank) = True Then
                    objAccount = objBank
                End If
            End If
        Next

        e.DrawBackground() 'paint default background
        e.DrawFocusRectangle() 'paint focus rect

        If Not objAccount Is Nothing Then
            If objAccount.IsPrimary Then
                Using objFont As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), objBrush As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(objAccount.ToString, objFont, objBrush, e.Bounds.X, e.Bounds.Y)
                End Using
            Else
                Using objFont As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Regular), objBrush As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(objAccount.ToString, objFont, objBrush, e.Bounds.X, e.Bounds.Y)
                End Using
            End If

        Else
            Return

        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' CType of an empty selection gives Nothing, which leads to the "please select" message.
        Dim objAccount As BankAccount = CType(lstBankAccounts.SelectedItem, BankAccount)
        If objAccount Is Nothing Then
            System.Windows.Forms.MessageBox.Show("Please select which Bank Account you would like to Remove.", "No Bank Account Selected", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        Else
            ' Removal needs RemoveBankAccountAllowed to pass and then an explicit Yes. The bank
            ' account is removed first, and then its GL account if one exists.
            If RemoveBankAccountAllowed(objAccount) Then
                If (System.Windows.Forms.MessageBox.Show("Are you sure you wish to permanently Remove " & objAccount.ToString & " and the associated account from the General Ledger?", "Please Confirm", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then
                    GlobalValues.CurrentEntity.BankAccountCollection.Remove(objAccount)
                    Dim objGL As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objAccount.GLAccountNumber)
                    If Not objGL Is Nothing Then
                        GlobalValues.CurrentEntity.AccountCollection.Remove(objGL)
                    End If


                    ' After removal, the form is reset to View mode with a rebuilt list and no
                    ' current account.
                    objCurrentBank = Nothing
                    FormState = Nothing
                    Call Utilities.ClearControls(grpMain)
                    DrawList()
                    Me.Mode = FormMode.View
                End If
            End If
            ' The baseline is cleared whether or not the removal went ahead.
            FormState = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Blocks removal if the linked GL account has any transaction line item posted to its number,
    ''' or has child accounts, and returns False at the first hit. For example, a single line item
    ''' that posts to the GL account's number is enough to return False. If no GL account is linked,
    ''' the user is told that only the bank account will go, and True is returned.
    ''' </summary>
    Private Function RemoveBankAccountAllowed(ByVal argBankAccount As BankAccount) As Boolean
        Dim objGLAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(argBankAccount.GLAccountNumber)
        If Not objGLAccount Is Nothing Then
            'Check for transactions against the Bank Account
            For Each objTrans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
                For Each objItem As LineItem In objTrans.LineItems.Items
                    If objItem.AccountNumber = objGLAccount.Number Then
                        System.Windows.Forms.MessageBox.Show("There are one or more transactions which affect this Bank Account," & vbCrLf & "therefore it cannot be Removed.", "Transactions Found.", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        Return False
                    End If

                Next
            Next

            If Not objGLAccount.Children.Count = 0 Then
                System.Windows.Forms.MessageBox.Show("The General Ledger account associated with this Bank Account has one or more child accounts, therefore it cannot be removed.", "Child Accounts Found", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Return False
            End If

        Else
            System.Windows.Forms.MessageBox.Show("It appears that this Bank Account does not have an associated account in the General Ledger, therefore the Bank Account will be removed, but the General Ledger will not change.", "No General Ledger Account Found", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

        End If

        Return True
    End Function
End Class
