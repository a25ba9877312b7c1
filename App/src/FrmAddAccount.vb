Imports System.Windows.Forms

''' <summary>
''' This is the add and edit dialog for a ledger account. IsEdit and SelectedAccount must be set
''' before the form is shown, because Load reads them once.
''' </summary>
Public Class FrmAddAccount
    'True when user wants to edit an already exising account 
    Private blnIsEdit As Boolean
    'Stores the account which is being edited 
    Private objectSelectedAccount As Account
    'This arraylist stores the income tax ids 
    Private arrIncomeTaxIDs As ArrayList
    'Stores the note which is entered by the user 
    Private arrNotes As ArrayList
#Region "Properties"
    ''' <summary>
    ''' Gets or sets the note arraylist 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Notes() As ArrayList
        Get
            Return arrNotes
        End Get
        Set(ByVal value As ArrayList)
            arrNotes = value
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the income tax ID 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IncomeTaxIDs() As ArrayList
        Get
            Return arrIncomeTaxIDs
        End Get
        Set(ByVal value As ArrayList)
            arrIncomeTaxIDs = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether user wants to edit an account 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsEdit() As Boolean
        Get
            Return blnIsEdit
        End Get
        Set(ByVal Value As Boolean)
            blnIsEdit = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the account which is being edited. 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedAccount() As Account
        Get
            Return objectSelectedAccount
        End Get
        Set(ByVal Value As Account)
            objectSelectedAccount = Value
        End Set
    End Property
#End Region

#Region "Form Events"

    ''' <summary>
    ''' When the link label is clicked then the account picker screen is displayed 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkParentAccBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkParentAccBrowse.LinkClicked
        'Call the account picker screen and set its properties 
        Dim frmTemp As New FrmAccountPicker(txtParentAccNumber)
        ' Summary accounts must be selectable here, because a parent is normally a summary
        ' account.
        frmTemp.AllowSummarySelection = True
        'Display the account picker screen 
        If (frmTemp.ShowDialog = DialogResult.OK) Then
            Dim objAccount As Account
            ' The picker is given the text box, and the chosen account is read back from its Tag.
            ' A cancelled or empty pick leaves the type, panels and roll over as they were.
            If (Not txtParentAccNumber.Tag Is Nothing AndAlso TypeOf (txtParentAccNumber.Tag) Is Account) Then
                objAccount = CType(txtParentAccNumber.Tag, Account)
                'Display the account type 
                txtAccountType.Text = CType(txtParentAccNumber.Tag, Account).Type.ToString()
                'Depending on the account type show the Income and Expense controls 
                If (CType(txtParentAccNumber.Tag, Account).Type = AccountType.Income) Then
                    GetIncomeControls()
                ElseIf (CType(txtParentAccNumber.Tag, Account).Type = AccountType.Expense) Then
                    GetExpenseControls()
                Else
                    'Make the Income and Expense fields invisible 
                    MakeAllInvisible()
                End If
                'Only asset, liability and equity accounts require roll over account to be populated as these are
                'balance sheet accounts 
                If (objAccount.Type = AccountType.Asset Or objAccount.Type = AccountType.Liability Or objAccount.Type = AccountType.Equity) Then
                    ' Balance sheet accounts roll into themselves. Tag is left Nothing so that the
                    ' TextChanged handlers keep this text in step with the number and name, and
                    ' the save step parses the number back out of the text.
                    txtRollOverAccount.Text = txtAccountNumber.Text.Trim + " : " + txtAccountName.Text
                    txtRollOverAccount.Tag = Nothing
                Else
                    ' Income and expense accounts roll into the account held under the "PRFLOSS"
                    ' reference. Setting Tag stops the TextChanged handlers from overwriting this
                    ' text.
                    Dim objPrflLoss As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CStr(GlobalValues.CurrentEntity.AccountReferences("PRFLOSS")))
                    txtRollOverAccount.Text = objPrflLoss.Number + " : " + objPrflLoss.Name
                    txtRollOverAccount.Tag = objPrflLoss
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' When this link label is clicked then the parent account selection is cleared 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkParentAccClear_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkParentAccClear.LinkClicked
        'Reset the existing or selected account information back to default 
        txtParentAccNumber.Text = "-- None --"
        txtParentAccNumber.Tag = Nothing
    End Sub

    ''' <summary>
    ''' When this link label is clicked then the account picker screen is displayed 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkRolloverAccBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRolloverAccBrowse.LinkClicked
        'Call the account picker screen and set its properties 
        Dim frmTemp As New FrmAccountPicker(txtRollOverAccount)
        'Display the account picker screen 
        frmTemp.ShowDialog()
    End Sub

    ''' <summary>
    ''' When this link label is clicked then the selection for roll over account is cleared 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkRolloverAccClear_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRolloverAccClear.LinkClicked
        'Reset the existing or selected account information back to default 
        txtRollOverAccount.Text = "-- None --"
        txtRollOverAccount.Tag = Nothing
    End Sub

    ''' <summary>
    ''' When this link label is clicked then the asset selection screen is displayed 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkAssetBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAssetBrowse.LinkClicked
        'Call the asset picker screen and set its properties 
        Dim frmTemp As New FrmAssetPicker(txtAsset)
        'Display the asset picker screen 
        frmTemp.ShowDialog()
    End Sub
    ''' <summary>
    ''' When this link label is clicked then the selection for asset is cleared 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkAssetClear_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAssetClear.LinkClicked
        'Set the asset information back to default  
        txtAsset.Text = "-- None --"
        txtAsset.Tag = Nothing
    End Sub


#End Region
#Region "Functions/Methods"
    ''' <summary>
    ''' Create a new Account Object and populate it with values from the controls 
    ''' </summary>
    ''' <returns>Account</returns>
    ''' <remarks></remarks>
    Private Function CreateAccount() As Account
        'Create the account object 
        Dim objectAccount As New Account(txtAccountNumber.Text.Trim, "", txtAccountName.Text.Trim, txtAccountType.Text.Trim, False, Nothing, Nothing, Nothing, CType(txtParentAccNumber.Tag, Account), True, False)
        ' The type always comes from the parent account, whatever the type text says. btnSave
        ' checks that the parent Tag is set before calling this, so the cast has a value.
        objectAccount.Type = CType(txtParentAccNumber.Tag, Account).Type
        If objectAccount.Type = AccountType.Income Then
            'Populate Taxable property, for the income account type 
            Dim blnIsTaxable As Boolean = False
            ' The panel must hold only IncomeTaxScheduleLine controls, or this cast fails.
            ' AddUserControl is the only place that adds to it.
            For Each ctrMySchedule As IncomeTaxScheduleLine In pnlTaxSchedule.Controls
                If ctrMySchedule.Checked = True Then
                    blnIsTaxable = True
                    'Add the tax ids only if the check box is checked 
                    If Not objectAccount.IncomeTaxSchedules Is Nothing Then
                        If Not objectAccount.IncomeTaxSchedules.Contains(ctrMySchedule.TaxSchedule.ID) Then
                            objectAccount.IncomeTaxSchedules.Add(ctrMySchedule.TaxSchedule.ID)
                        End If
                    Else
                        objectAccount.IncomeTaxSchedules = New ArrayList
                        If Not objectAccount.IncomeTaxSchedules.Contains(ctrMySchedule.TaxSchedule.ID) Then
                            objectAccount.IncomeTaxSchedules.Add(ctrMySchedule.TaxSchedule.ID)
                        End If
                    End If
                End If
            Next
            ' An income account is taxable exactly when at least one schedule is ticked.
            If blnIsTaxable = True Then
                objectAccount.Taxable = True
            Else
                objectAccount.Taxable = False
            End If
        ElseIf objectAccount.Type = AccountType.Expense Then
            'Populate deduction rate and tax deductable properties if the account type is Expense. 
            objectAccount.PercentageDeduction = CDec(DclDeductionRate.Text.Trim)
            For Each ctrMySchedule As IncomeTaxScheduleLine In pnlTaxSchedule.Controls
                'Add the tax ids only if the check box is checked 
                If ctrMySchedule.Checked = True Then
                    If Not objectAccount.IncomeTaxSchedules Is Nothing Then
                        If Not objectAccount.IncomeTaxSchedules.Contains(ctrMySchedule.TaxSchedule.ID) Then
                            objectAccount.IncomeTaxSchedules.Add(ctrMySchedule.TaxSchedule.ID)
                        End If
                    Else
                        objectAccount.IncomeTaxSchedules = New ArrayList
                        If Not objectAccount.IncomeTaxSchedules.Contains(ctrMySchedule.TaxSchedule.ID) Then
                            objectAccount.IncomeTaxSchedules.Add(ctrMySchedule.TaxSchedule.ID)
                        End If
                    End If
                End If
            Next

        End If
        'Select the business card 
        If (Not bclBusinessCard.Tag Is Nothing AndAlso TypeOf (bclBusinessCard.Tag) Is BusinessCard) Then
            objectAccount.CardID = CType(bclBusinessCard.Tag, BusinessCard).ID
        End If
        'Select the asset 
        If (Not txtAsset.Tag Is Nothing AndAlso TypeOf (txtAsset.Tag) Is Asset) Then
            objectAccount.Asset = CType(txtAsset.Tag, Asset)
        End If

        'Only populate the roll over account if the roll over account object is populated 
        If (Not txtRollOverAccount.Tag Is Nothing AndAlso TypeOf (txtRollOverAccount.Tag) Is Account) Then
            ' A chosen account in Tag takes priority over whatever the roll over text shows.
            objectAccount.RollToAccountNumber = CType(txtRollOverAccount.Tag, Account).Number
        Else
            'Only populate the roll over account if the text contains an account number and account name set by the user 
            Dim intIndex As Integer = txtRollOverAccount.Text.Trim.IndexOf(":")
            If intIndex >= 0 Then
                ' The roll over text has the form "number : name", so the code cuts one character
                ' before the ":" to drop the space. Example: "10100 : Cash" has ":" at index 6,
                ' and Substring(0, 5) gives "10100".
                Dim strCode As String = txtRollOverAccount.Text.Trim.Substring(0, intIndex - 1)
                objectAccount.RollToAccountNumber = strCode
            End If
        End If
        'Add the notes only if the note has been added 
        If txtNotes.Text <> Nothing Then
            objectAccount.NoteCollection = Notes
        End If
        Return objectAccount
    End Function

#End Region

#Region "Button/User Selection Events"
    ''' <summary>
    ''' Close the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Setting DialogResult closes the modal dialog without saving.
        DialogResult = DialogResult.No
    End Sub

    ''' <summary>
    ''' Save the account which has been modified or added 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If (txtAccountNumber.Text.Trim.Length = 0) Then
            MessageBox.Show("Please enter a Account Number.", "No Account Number Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtAccountNumber.Focus()
            Exit Sub
        End If

        ' A number containing "-" is split at the first "-": the part before it, once trimmed of
        ' spaces, must be 5 characters and pass IsNumeric. Example: "10100-2" passes on "10100",
        ' while "1010-2" fails. Anything after the "-" is not checked here.
        If (txtAccountNumber.Text.Trim.Contains("-")) Then
            Dim index As Integer = txtAccountNumber.Text.Trim.IndexOf("-")
            If (txtAccountNumber.Text.Trim.Substring(0, index).Trim(" "c).Length <> 5) Or _
                (Not IsNumeric(txtAccountNumber.Text.Trim.Substring(0, index).Trim(" "c))) Then
                MessageBox.Show("Account Number must be 5 numeric digits followed by '-' and Sub Number, if any.", "Invalid Account Number.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtAccountNumber.Focus()
                Exit Sub
            End If
        ElseIf (txtAccountNumber.Text.Trim.Length <> 5) Or (Not IsNumeric(txtAccountNumber.Text.Trim)) Then
            MessageBox.Show("Account Number must be 5 numeric digits.", "Invalid Account Number.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtAccountNumber.Focus()
            Exit Sub
        End If

        If (txtAccountName.Text.Trim.Length = 0) Then
            MessageBox.Show("Please enter an Account Name.", "No Account Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtAccountName.Focus()
            Exit Sub
        Else
            If IsEdit = False Then
                If txtParentAccNumber.Tag Is Nothing Then
                    MessageBox.Show("Please Select a Parent Account.", "No Parent Account Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    lnkParentAccBrowse.Focus()
                    Exit Sub
                ElseIf (txtAccountType.Text.Trim.Length = 0) Then
                    MessageBox.Show("Please Select an Account Type.", "No Account Type Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtAccountType.Focus()
                    Exit Sub
                Else
                    ' Numbers match by exact, case-sensitive string equality against the trimmed
                    ' input.
                    For Each Temp As Account In GlobalValues.CurrentEntity.AccountCollection.Items
                        If Temp.Number.Equals(txtAccountNumber.Text.Trim) Then
                            MessageBox.Show("There is already an Account with the same Account Number.  This is a duplicate and cannot be added.", "Duplicate.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Next
                    Dim objAccountParent As Account = CType(txtParentAccNumber.Tag, Account)

                    'LOGIC FOR setting parent Account
                    For Each accTrans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
                        For Each accdetails As LineItem In accTrans.LineItems.Items
                            If accdetails.AccountNumber.Equals(objAccountParent.Number) Then
                                MessageBox.Show("Selected parent account has transactions and can not have child accounts." & vbNewLine & "Please select another parent account and continue.", "Invalid Parent Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        Next
                    Next
                    ' This comparison runs for every account type, and the deduction field may be
                    ' hidden at the time. Answering No cancels the whole add, and nothing is
                    ' saved.
                    If (objAccountParent.PercentageDeduction <> CDec(DclDeductionRate.Text.Trim)) Then
                        If MessageBox.Show("Parent account's deduction rate '" & objAccountParent.PercentageDeduction.ToString & "' does not match with this account's deduction rate '" & DclDeductionRate.Text.Trim & "'" & vbNewLine & "Are you sure you want to continue with '" & DclDeductionRate.Text.Trim & "' as deduction rate?", "Rate not matched", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If

                    Dim objectAccount As Account = CreateAccount()
                    GlobalValues.CurrentEntity.AccountCollection.Add(objectAccount)
                    MessageBox.Show("Account '" & txtAccountName.Text.Trim & "' has been successfully Added.", "Account Added.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                ' Level 1 accounts skip the parent checks.
                If (Not SelectedAccount.Level = 1) Then
                    If txtParentAccNumber.Tag Is Nothing Then
                        MessageBox.Show("Please Select a Parent Account.", "No Parent Account Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        lnkParentAccBrowse.Focus()
                        Exit Sub

                    ElseIf (txtAccountType.Text.Trim.Length = 0) Then
                        MessageBox.Show("Please Select an Account Type.", "No Account Type Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtAccountType.Focus()
                        Exit Sub
                    Else
                        'LOGIC FOR setting parent Account
                        For Each accTrans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
                            For Each accdetails As LineItem In accTrans.LineItems.Items
                                ' The parent chosen on the form is checked, because
                                ' EditExistingAccount writes it to ParentNumber only afterwards.
                                If accdetails.AccountNumber.Equals(CType(txtParentAccNumber.Tag, Account).Number) Then
                                    MessageBox.Show("Selected parent account has transactions and can not have child accounts." & vbNewLine & "Please select another parent account and continue.", "Invalid Parent Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End If
                            Next
                        Next
                    End If
                End If

                ' Numbers match by exact, case-sensitive string equality against the trimmed
                ' input. The account being edited is not compared with itself.
                For Each Temp As Account In GlobalValues.CurrentEntity.AccountCollection.Items
                    If Not Temp Is SelectedAccount AndAlso Temp.Number.Equals(txtAccountNumber.Text.Trim) Then
                        MessageBox.Show("There is already an Account with the same Account Number.  This is a duplicate and cannot be saved.", "Duplicate.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Next

                ' A False result shows an error and leaves without saving.
                If EditExistingAccount() = True Then
                    MessageBox.Show("Account '" & txtAccountName.Text.Trim & "' has been successfully Modified.", "Account Modified.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Account '" & txtAccountName.Text.Trim & "' could not be modified.", "Account Not Modified.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            ' This is reached after an add or an edit. Every rejected input exits earlier, so it
            ' is never saved.
            Call Controller.SaveCurrentEntity(False)

            ' Yes tells the caller that the entity was saved, while Exit returns No.
            DialogResult = System.Windows.Forms.DialogResult.Yes

        End If
    End Sub


    ''' <summary>
    ''' When account number changes then change the roll over account if the account is an asset or liability or equity. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtAccountNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountNumber.TextChanged
        If Not txtAccountType.Text.Trim.Length = 0 Then
            ' A non-Nothing Tag means the user or the parent pick chose a separate roll over
            ' account, so the text is left alone.
            If txtRollOverAccount.Tag Is Nothing Then
                ' Only accounts that roll into themselves are rewritten. Example: with number
                ' "20100" and name "Loans", the text becomes "20100 : Loans". Renaming the
                ' AccountType members would stop this match.
                If txtAccountType.Text.Trim.Equals("Asset") Or txtAccountType.Text.Trim.Equals("Liability") Or txtAccountType.Text.Trim.Equals("Equity") Then
                    txtRollOverAccount.Text = txtAccountNumber.Text.Trim & " : " & txtAccountName.Text.Trim
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When account name changes then change the roll over account if the account is an asset or liability or equity. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtAccountName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountName.TextChanged
        If Not txtAccountType.Text.Trim.Length = 0 Then
            If txtRollOverAccount.Tag Is Nothing Then
                ' Same rule as the number handler. Both handlers must stay alike, or the roll over
                ' text falls out of step with whichever field changed.
                If txtAccountType.Text.Trim.Equals("Asset") Or txtAccountType.Text.Trim.Equals("Liability") Or txtAccountType.Text.Trim.Equals("Equity") Then
                    txtRollOverAccount.Text = txtAccountNumber.Text.Trim & " : " & txtAccountName.Text.Trim
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the form is loading then set the heading and form title to views it as an edit screen if the form is being used as edit. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmAddAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'If the account is editable then represent this to the user by 
        'changing the title and the heading of the screen 
        If IsEdit = True Then
            Utilities.CascadeHelp(Me, "EditGLAccount.htm")
            lblHeading.Text = "Edit Account"
            Me.Text = "Edit Account"
            If Not SelectedAccount Is Nothing Then
                LoadExistingObject()
            End If
        Else
            Utilities.CascadeHelp(Me, "AddGLAccount.htm")
            lblHeading.Text = "Add New Account"
            Me.Text = "Add New Account"

        End If
    End Sub


    ''' <summary>
    ''' Populates the controls with information from the selected account and save information back to it . 
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Private Function EditExistingAccount() As Boolean
        ' Any exception returns False, but fields already assigned before the failure keep their
        ' new values.
        Try
            'Fill the modified information in the selected account 
            SelectedAccount.Number = txtAccountNumber.Text.Trim
            SelectedAccount.Name = txtAccountName.Text.Trim
            SelectedAccount.TypeString = txtAccountType.Text.Trim
            'Depending on the account type populated the Income and Expense fields 
            If SelectedAccount.Type = AccountType.Income Then
                Dim blnIsTaxable As Boolean = False
                'Set the selected account income tax schedule to an empty arraylist 
                SelectedAccount.IncomeTaxSchedules = New ArrayList
                'Iterate throught the list of checkbox and find out which checkboxes are checked by the user. 
                'If a checkbox is checked then stre the id in the account object 
                For Each ctrMySchedule As IncomeTaxScheduleLine In pnlTaxSchedule.Controls
                    If ctrMySchedule.Checked = True Then
                        blnIsTaxable = True
                        If Not SelectedAccount.IncomeTaxSchedules.Contains(ctrMySchedule.TaxSchedule.ID) Then
                            SelectedAccount.IncomeTaxSchedules.Add(ctrMySchedule.TaxSchedule.ID)
                        End If
                    End If
                Next
                'Set the taxable property to true if a checkbox is checked 
                If blnIsTaxable = True Then
                    SelectedAccount.Taxable = True
                Else
                    SelectedAccount.Taxable = False
                End If
            ElseIf SelectedAccount.Type = AccountType.Expense Then
                'If the account is type expense then populate the deduction rate and tax deductable properties 
                SelectedAccount.PercentageDeduction = CDec(DclDeductionRate.Text.Trim)
                SelectedAccount.IncomeTaxSchedules = New ArrayList
                'Iterate throught the list of checkbox and find out which checkboxes are checked by the user. 
                'If a checkbox is checked then stre the id in the account object 
                For Each ctrMySchedule As IncomeTaxScheduleLine In pnlTaxSchedule.Controls
                    If ctrMySchedule.Checked = True Then
                        If Not SelectedAccount.IncomeTaxSchedules.Contains(ctrMySchedule.TaxSchedule.ID) Then
                            SelectedAccount.IncomeTaxSchedules.Add(ctrMySchedule.TaxSchedule.ID)
                        End If
                    End If
                Next

            End If

            'Select the account which is selected by the user 
            If (Not txtParentAccNumber.Tag Is Nothing AndAlso TypeOf (txtParentAccNumber.Tag) Is Account) Then
                SelectedAccount.ParentNumber = CType(txtParentAccNumber.Tag, Account).Number
            End If
            'Select the business card 
            If (Not bclBusinessCard.Tag Is Nothing AndAlso TypeOf (bclBusinessCard.Tag) Is BusinessCard) Then
                SelectedAccount.CardID = CType(bclBusinessCard.Tag, BusinessCard).ID
            End If
            'Select the asset 
            If (Not txtAsset.Tag Is Nothing AndAlso TypeOf (txtAsset.Tag) Is Asset) Then
                SelectedAccount.Asset = CType(txtAsset.Tag, Asset)
            End If
            'Only populate the roll over account if the roll over account object is populated 
            If (Not txtRollOverAccount.Tag Is Nothing AndAlso TypeOf (txtRollOverAccount.Tag) Is Account) Then
                SelectedAccount.RollToAccountNumber = CType(txtRollOverAccount.Tag, Account).Number
            Else
                'Only populate the roll over account if the text contains an account number and account name set by the user 
                Dim intIndex As Integer = txtRollOverAccount.Text.Trim.IndexOf(":")
                If intIndex > -1 Then
                    ' Same parse as in CreateAccount. Example: "20100 : Loans" has ":" at index 6,
                    ' and Substring(0, 5) gives "20100".
                    Dim strCode As String = txtRollOverAccount.Text.Trim.Substring(0, intIndex - 1)
                    SelectedAccount.RollToAccountNumber = strCode
                End If
            End If
            'Populate the note id only if the note has been selected by the user 
            If Not Notes Is Nothing Then
                SelectedAccount.NoteCollection = Notes
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Make the expense related controls visible 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetExpenseControls()
        'Make visible the deduction related controls 
        LblDeductionRate.Visible = True
        DclDeductionRate.Visible = True

        lblTaxSchedule.Visible = True
        pnlTaxSchedule.Visible = True

        'Load the tax schedules 
        LoadTaxSchedules()
    End Sub

    ''' <summary>
    ''' Make the income tax schedule visible 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetIncomeControls()
        'Make visible the tax schedule panel  
        lblTaxSchedule.Visible = True
        pnlTaxSchedule.Visible = True

        ' Income accounts hide the deduction rate, but btnSave still reads its text.
        LblDeductionRate.Visible = False
        DclDeductionRate.Visible = False

        'Load the tax schedules 
        LoadTaxSchedules()
    End Sub

    ''' <summary>
    ''' Make income, expense controls invisible. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeAllInvisible()
        'Make income and expense related controls invisible 
        LblDeductionRate.Visible = False
        DclDeductionRate.Visible = False
        lblTaxSchedule.Visible = False
        pnlTaxSchedule.Visible = False

    End Sub

    ''' <summary>
    ''' If the user wants to edit an existing account then populate the controls with information from the account object 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadExistingObject()
        'Populate the number and name 
        txtAccountNumber.Text = SelectedAccount.Number
        txtAccountName.Text = SelectedAccount.Name
        'Populate the parent account 
        Dim objAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(SelectedAccount.ParentNumber)
        txtParentAccNumber.Text = objAccount.ToString
        txtParentAccNumber.Tag = objAccount
        'Populate the account type 
        txtAccountType.Text = SelectedAccount.TypeString
        'Depending on the account type show the Income and Expense panels 
        If SelectedAccount.Type = AccountType.Income Then
            ' Same reason: GetIncomeControls clears and rebuilds the schedule lines unticked
            ' before the ticks are applied.
            GetIncomeControls()
            If Not SelectedAccount.IncomeTaxSchedules Is Nothing Then
                'iterate through the controls on the income panel and check those which have the tax ids 
                For Each strTax As String In SelectedAccount.IncomeTaxSchedules
                    ' Blank IDs are skipped. Exit For stops at the first line with a matching ID.
                    If (strTax.Trim.Length <> 0) Then
                        For Each ctrMySchedule As IncomeTaxScheduleLine In pnlTaxSchedule.Controls
                            If ctrMySchedule.TaxSchedule.ID.Equals(strTax) Then
                                ctrMySchedule.Checked = True
                                Exit For
                            End If
                        Next
                    End If
                Next
            Else
                For Each ctrMySchedule As IncomeTaxScheduleLine In pnlTaxSchedule.Controls
                    ctrMySchedule.Checked = False
                Next
            End If

        ElseIf SelectedAccount.Type = AccountType.Expense Then
            ' The panels must be built before ticking, because GetExpenseControls rebuilds the
            ' lines unticked.
            GetExpenseControls()
            If Not SelectedAccount.IncomeTaxSchedules Is Nothing Then
                'iterate through the controls on the expense panel and check those which have the tax ids 
                For Each strTax As String In SelectedAccount.IncomeTaxSchedules
                    If (strTax.Trim.Length <> 0) Then
                        For Each ctrMySchedule As IncomeTaxScheduleLine In pnlTaxSchedule.Controls
                            If ctrMySchedule.TaxSchedule.ID.Equals(strTax) Then
                                ctrMySchedule.Checked = True
                                Exit For
                            End If
                        Next
                    End If
                Next
            Else
                For Each ctrMySchedule As IncomeTaxScheduleLine In pnlTaxSchedule.Controls
                    ctrMySchedule.Checked = False
                Next
            End If
            'Populate the deduction rate and tax deductable 
            DclDeductionRate.Text = SelectedAccount.PercentageDeduction.ToString


        Else
            'Make the Income and Expense fields invisible 
            MakeAllInvisible()
        End If
        'Initialising arraylist for notes 
        arrNotes = New ArrayList
        'populate the note id only if the note has been selected by the user 
        If Not SelectedAccount.NoteCollection Is Nothing Then
            Notes = SelectedAccount.NoteCollection
            'Fill the notes field 
            FillNotes(Notes)
        End If

        ' The Tag is set to the looked-up account, so the TextChanged handlers leave this text
        ' alone during an edit.
        Dim objAccountToRollInto As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(SelectedAccount.RollToAccountNumber)
        txtRollOverAccount.Text = objAccountToRollInto.ToString
        txtRollOverAccount.Tag = objAccountToRollInto
        'Populate the asset 
        If Not SelectedAccount.Asset Is Nothing Then
            txtAsset.Text = SelectedAccount.Asset.ShortName
            txtAsset.Tag = SelectedAccount.Asset
        End If
        'Populate the business card 
        If SelectedAccount.CardID <> Nothing AndAlso SelectedAccount.CardID.Trim.Length <> 0 Then
            Dim objCard As BusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(SelectedAccount.CardID)
            bclBusinessCard.Card = objCard
        End If
    End Sub

    ''' <summary>
    ''' Load the income tax schedule list. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTaxSchedules()
        'Clear the current tax schedules 
        pnlTaxSchedule.Controls.Clear()
        ' The lines must be cleared before adding, or repeated parent picks would stack duplicate
        ' lines and duplicate IDs.
        For Each objSchedule As IncomeTaxSchedule In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items
            'Add the tax schedule to the user control 
            AddUserControl(New IncomeTaxScheduleLine(objSchedule, False))
        Next
    End Sub

    ''' <summary>
    ''' Add user controls (in this case the tax schedule check box) to the panel. 
    ''' </summary>
    ''' <param name="argControl">Property of the new control</param>
    ''' <remarks></remarks>
    Private Sub AddUserControl(ByVal argControl As IncomeTaxScheduleLine)
        Dim decPreviousControlHeight As Decimal = 0
        'Get the heights of the controls.  
        For Each mycontrol As Control In pnlTaxSchedule.Controls
            ' The new line goes below the sum of the heights already there, offset by 7. Example:
            ' two lines of height 20 place the third at y = 47. The first line sits at y = 7.
            decPreviousControlHeight += mycontrol.Height
        Next
        'Place the new control below the last control taking the height of the last control into account.
        argControl.Location = New Point(4, Convert.ToInt32(decPreviousControlHeight) + 7)
        'Add the income tax schedule (controls) to the panel 
        pnlTaxSchedule.Controls.Add(argControl)
    End Sub

    ''' <summary>
    ''' Fill the notes field 
    ''' </summary>
    ''' <param name="arrNotes">arraylist containing notes </param>
    ''' <remarks></remarks>
    Private Sub FillNotes(ByVal arrNotes As ArrayList)
        ' The note numbers are joined with commas and no spaces. Example: notes numbered 3 and 7
        ' give "3,7". An empty list leaves the field blank.
        Dim strNotes As String = String.Empty
        'Iterate through the arraylist then populate txtnotes 
        For Each objNote As Note In arrNotes
            If strNotes = String.Empty Then
                strNotes = objNote.Number
            Else
                strNotes = strNotes + "," + objNote.Number
            End If
        Next
        txtNotes.Text = strNotes
    End Sub

    ''' <summary>
    ''' When this link is clicked then clear the notes from the note field. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotesClear.LinkClicked
        txtNotes.Text = ""
        ' Notes becomes an empty list rather than Nothing, so a later edit save writes no notes
        ' onto the account.
        Notes = New ArrayList
    End Sub

    ''' <summary>
    ''' When the browse link is clicked then show the notes selection screen 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkNotesBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotesBrowse.LinkClicked
        Dim frmFormName As New frmSelectNote
        frmFormName.OwnerForm = Me
        frmFormName.ShowDialog()
    End Sub
#End Region


End Class
