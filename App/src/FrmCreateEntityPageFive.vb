''' <summary>
''' Wizard page that collects bank accounts for the entity being created and stores them in
''' GlobalValues.CurrentEntity.BankAccountCollection, not on the form itself. Adding an account
''' checks four required fields, rejects a case-insensitive duplicate and refuses a second primary
''' account. It may then offer to create a matching business card, and finally rebinds the
''' owner-drawn list through ShowList. Removing an account edits the same collection and rebinds the
''' same way. Back, Next and Cancel are passed to the WizardController property, which must be set
''' before any of those buttons is clicked, and Next is refused while the displayed list is empty.
''' </summary>
Public Class FrmCreateEntityPageFive

    ''' <summary>
    ''' Stays Nothing until the hosting code assigns the WizardController property, and all three
    ''' navigation handlers dereference it.
    ''' </summary>
    Private objWizardController As WizardController

#Region "Properties"
    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property
#End Region

#Region "Control Events"
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Checks the displayed list, not the collection, and only ShowList fills the list, after
        ' an add or remove on this page.
        If lstAccounts.Items.Count > 0 Then
            Me.WizardController.Next(Me)
        Else
            MessageBox.Show("Please add at least one bank account before proceeding.", "Add Bank Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub FrmCreateEntityPageFive_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub lnkRemove_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemove.LinkClicked
        If lstAccounts.SelectedItem IsNot Nothing Then
            If MessageBox.Show("Are you sure you wish to remove " & lstAccounts.SelectedItem.ToString & "?", "Remove?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The cast holds because ShowList binds the list to an array of BankAccount
                ' objects, so SelectedItem is the stored instance that Remove is given.
                Dim objBa As BankAccount = CType(lstAccounts.SelectedItem, BankAccount)
                GlobalValues.CurrentEntity.BankAccountCollection.Remove(objBa)
                ShowList()
            End If
        Else
            MessageBox.Show("Please select which Bank Account you wish to Remove from the list above.", "No selection made", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ShowList()
        ' The data source is dropped before Items.Clear because a bound ListBox does not allow its
        ' Items to be changed. Binding to a fresh array then shows the collection as it stands
        ' now.
        lstAccounts.DataSource = Nothing
        lstAccounts.Items.Clear()
        lstAccounts.DataSource = GlobalValues.CurrentEntity.BankAccountCollection.Items.ToArray
    End Sub

    Private Sub lstAccounts_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstAccounts.DrawItem

        ' The snapshot is built the same way as ShowList's data source, so e.Index points at the
        ' account being painted. The loop below keeps the last collection item that Equals it.
        Dim myList() As Object = GlobalValues.CurrentEntity.BankAccountCollection.Items.ToArray
        Dim objBa As BankAccount = Nothing

        For Each o As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If CType(myList(e.Index), BankAccount).Equals(o) Then
                objBa = o
            End If
        Next

        ' Paint the background.
        e.DrawBackground()
        e.DrawFocusRectangle()

        ' Draw the text.
        If objBa IsNot Nothing Then
            ' The primary account is drawn in bold 8-point sans serif and the others in regular.
            ' Each Using block disposes its font and brush after every item is painted.
            If objBa.IsPrimary Then
                Using fntRow As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), brsRow As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(objBa.ToString, fntRow, brsRow, e.Bounds.X, e.Bounds.Y)
                End Using
            Else
                Using fntRow As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Regular), brsRow As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(objBa.ToString, fntRow, brsRow, e.Bounds.X, e.Bounds.Y)
                End Using
            End If
        Else
            'Nothing
        End If


    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtInstitutionName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Institution Name.", "No Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtInstitutionName.Focus()
        ElseIf txtBranch.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Branch name.", "No Branch Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtBranch.Focus()
        ElseIf txtAccountNumber.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Account Number.", "No Account Number Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtAccountNumber.Focus()
        ElseIf txtAccountName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Account Name.", "No Account Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtAccountName.Focus()
        Else
            'Check for duplicates
            For Each objExisting As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                With objExisting
                    ' All four required fields are compared in upper case, with the typed values
                    ' trimmed. For example, "Bank A" with branch "main" matches an existing "BANK
                    ' A" with branch "MAIN". Bank code and SWIFT code are not part of the
                    ' comparison.
                    If .FinancialInstitution.ToUpper.Equals(txtInstitutionName.Text.Trim.ToUpper) AndAlso .Name.ToUpper.Equals(txtAccountName.Text.Trim.ToUpper) AndAlso .AccountNumber.ToUpper.Equals(txtAccountNumber.Text.Trim.ToUpper) AndAlso .Branch.ToUpper.Trim.Equals(txtBranch.Text.Trim.ToUpper) Then
                        MessageBox.Show("There is already a Bank Account with exactly the same details.  This is a duplicate, and cannot be added.", "Duplicate.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End With
            Next
            'Add bank account
            Dim objBa As BankAccount = New BankAccount(txtInstitutionName.Text.Trim, txtAccountNumber.Text.Trim, txtAccountName.Text.Trim, txtBranch.Text.Trim, "0000", txtBankCode.Text, txtSWIFTCode.Text)
            ' The prompt appears for each existing primary account while the box is still ticked.
            ' Answering Yes unticks the box, so later accounts pass silently. Answering No
            ' abandons the add and leaves the typed details in place.
            For Each bank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                If bank.IsPrimary AndAlso chkPrimary.Checked Then
                    Dim res As Boolean = MessageBox.Show("This bank account has been designated as the primary bank account, but there is already another bank account defined as primary." & vbNewLine & vbNewLine & "Add this account as non-primary?", "Cannot have two primary bank accounts.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
                    If res Then
                        chkPrimary.Checked = False
                        chkPrimary.Refresh()
                    Else
                        Exit Sub
                    End If
                End If
            Next
            ' The account was built before the primary check but is only stored here, once that
            ' check has been settled.
            objBa.IsPrimary = chkPrimary.Checked
            GlobalValues.CurrentEntity.BankAccountCollection.Add(objBa)

            'Add a business card that matches if required
            Dim BusinessCardFound As Boolean = False
            ' The business-card offer is skipped when DoNotPromptCodes is Nothing or already lists
            ' this institution name. Otherwise it looks for a Business-type card whose name equals
            ' the institution exactly, with case counting.
            If GlobalValues.CurrentEntity.DoNotPromptCodes Is Nothing OrElse GlobalValues.CurrentEntity.DoNotPromptCodes.Contains(objBa.FinancialInstitution) Then
            Else
                For Each item As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.Items
                    If item.CardType = BusinessCardType.Business Then
                        If item.CardName.Equals(objBa.FinancialInstitution) Then
                            BusinessCardFound = True
                        End If
                    End If
                Next
                If Not BusinessCardFound Then
                    Dim res As DialogResult = MessageBox.Show("There appears to be no business card representing " & objBa.FinancialInstitution & " in this entity." & vbNewLine & vbNewLine & "Would you like a card to be added automatically at this time?" & vbNewLine & vbNewLine & "Yes - Add business card" & vbNewLine & "No - Do not add a business card now", "Add Business Card?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Select Case res
                        Case Windows.Forms.DialogResult.Yes
                            ' The institution name is passed as both constructor arguments of the
                            ' new card.
                            Dim objComp As New Company(objBa.FinancialInstitution, objBa.FinancialInstitution)
                            GlobalValues.CurrentEntity.BusinessCardCollection.Add(objComp)
                            MessageBox.Show("A business card has been added for " & objBa.FinancialInstitution, "Card Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Select
                End If
            End If

            'Clear Boxes
            txtAccountName.Text = ""
            ' The fields are cleared only after a successful add, so every earlier exit leaves the
            ' entry in place for correction.
            txtAccountNumber.Text = ""
            txtBranch.Text = ""
            txtInstitutionName.Text = ""
            txtBankCode.Text = ""
            txtSWIFTCode.Text = ""
            chkPrimary.Checked = False

            'Show List
            ShowList()
        End If
    End Sub

    Private Sub FrmCreateEntityPageFive_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load only sets up help and does not call ShowList, so accounts already in the collection
        ' stay unlisted until an add or remove.
        Utilities.CascadeHelp(Me, "CreatingaNewEntity.htm")
    End Sub
#End Region
End Class
