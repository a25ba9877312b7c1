''' <summary>
''' Lets the user view and edit the current entity's settings (name, culture and type, base
''' currency, password, folders, accounting period, menu style, web preferences and tooltips). Load
''' copies CurrentEntity into the controls. SaveChanges validates the inputs, writes them back to
''' CurrentEntity and retakes the strFormState snapshot. Save and Exit then persists the entity
''' through Controller.SaveCurrentEntity, while Apply only updates it in memory. On closing, the
''' form swaps the parent's main menu between the standard and classic forms to match the entity's
''' UseStandardMenu.
''' </summary>
Public Class FrmSettings
    Inherits System.Windows.Forms.Form

#Region "Form Controls"
    ''' <summary>
    ''' Snapshot of all control values from Utilities.ControlState. It is retaken after each
    ''' successful SaveChanges, so a later comparison with a fresh snapshot shows whether there are
    ''' unsaved edits.
    ''' </summary>
    Private strFormState As String

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Form Events"
    Private Sub FrmSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'In case the menu has been changed during this sessions, close the existing
        'menu and again display the new menu.
        If CType(Me.ParentForm, FrmMain).MainMenu Is Nothing Then
            ' With no main menu open there is nothing to swap.
            Exit Sub
        End If
        ' The menu is replaced only when its kind differs from UseStandardMenu. For example, if
        ' FrmMainMenu is open and UseStandardMenu is False, it is closed and a classic menu opens
        ' as an MDI child. In this form, UseStandardMenu is set only by SaveChanges, so closing
        ' without a successful save leaves the menu as it was.
        If TypeOf CType(Me.ParentForm, FrmMain).MainMenu Is FrmMainMenu Then
            If CurrentEntity.UseStandardMenu = False Then
                CType(Me.ParentForm, FrmMain).MainMenu.Close()
                Dim frmMenu As New FrmMainMenuClassic(CType(Me.ParentForm, FrmMain))
                frmMenu.MdiParent = Me.ParentForm
                frmMenu.Show()
            End If
        ElseIf TypeOf CType(Me.ParentForm, FrmMain).MainMenu Is FrmMainMenuClassic Then
            If CurrentEntity.UseStandardMenu = True Then
                CType(Me.ParentForm, FrmMain).MainMenu.Close()
                Dim frmMenu As New FrmMainMenu
                frmMenu.MdiParent = Me.ParentForm
                frmMenu.Show()
            End If
        End If
    End Sub

    Private Sub FrmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Assigning help files.
        Utilities.CascadeHelp(Me, "Settings.htm")

        ' One CultureDisplay is built for each specific culture, and the one equal to the entity's
        ' culture is remembered. If none matches, selectedCultureDisplay stays Nothing and no
        ' culture ends up selected.
        Dim allDisplayedValues As New ArrayList
        Dim allCultures() As System.Globalization.CultureInfo = System.Globalization.CultureInfo.GetCultures(Globalization.CultureTypes.SpecificCultures)
        Dim currentCultureDisplay As CultureDisplay
        Dim selectedCultureDisplay As CultureDisplay = Nothing
        For Each c As System.Globalization.CultureInfo In allCultures
            currentCultureDisplay = New CultureDisplay(c)
            allDisplayedValues.Add(currentCultureDisplay)
            If c.Equals(CurrentEntity.CultureInfo) Then
                selectedCultureDisplay = currentCultureDisplay
            End If
        Next

        'Load up all currency codes to the menu item
        Dim hshCodes As Hashtable = Controller.LoadCurrencyCodes()
        ' The codes are sorted so the combo lists them alphabetically. Each entry reads "CODE -
        ' name", and SelectCurrencyCode and SaveChanges depend on that prefix.
        Dim alSortedCodes As New ArrayList(hshCodes.Keys)
        alSortedCodes.Sort()
        cmbBaseCurrency.Items.Clear()
        ' Index 0 is the placeholder that SelectCurrencyCode falls back to and that SaveChanges
        ' rejects as "no currency chosen".
        cmbBaseCurrency.Items.Add("-- Select --")
        For Each strCode As String In alSortedCodes
            cmbBaseCurrency.Items.Add(strCode & " - " & CStr(hshCodes(strCode)))
        Next

        strFormState = Utilities.ControlState(Me)

        ' Assigning SelectedItem raises cmbCulture_SelectedIndexChanged, which reloads the entity
        ' types and preselects a currency for the culture. That is why the currency list has to be
        ' filled before this point.
        cmbCulture.Items.AddRange(allDisplayedValues.ToArray)
        cmbCulture.SelectedItem = selectedCultureDisplay

        With CurrentEntity

            txtName.Text = .Name
            txtVersionLetter.Text = .VersionLetter
            txtVersionNumber.Text = .VersionNumber
            dtcDateFormed.DateValue = .DateFormed
            txtPassword.Text = .Password
            txtConfirmPassword.Text = .Password

            If .UseStandardMenu = True Then
                RadStandardMenu.Checked = True
            Else
                RadClassicMenu.Checked = True
            End If

            If .PasswordOn Then
                txtPasswordProtection.Text = "On"
            Else
                txtPasswordProtection.Text = "Off"
            End If

            fslDataSourceFolder.txtFolder.Text = .DataFolder
            fslBackupFolder.txtFolder.Text = .BackupFolder
            fslAttachmentsFolder.txtFolder.Text = .AttachmentsFolder

            dtcLastBackupDate.DateValue = .LastBackup

            dtcAccountingStartDate.DateValue = .StartOfPeriod
            dtcAccountingEndDate.DateValue = .EndOfPeriod
            chkAffiliateNews.Checked = .WebPreferences.AffiliateNews
            chkAffiliateSpecialOffer.Checked = .WebPreferences.AffiliateSpecialOffer
            chkElsaRexNews.Checked = .WebPreferences.ElsaRexNews
            chkElsaRexSpecialOffer.Checked = .WebPreferences.ElsaRexSpecialOffer
            If .ShowToolTips = True Then
                RadToolTipYes.Checked = True
            Else
                RadToolTipNo.Checked = True
            End If
        End With

        ' This must come after the culture is selected. Otherwise the culture-based currency
        ' default would overwrite the entity's saved code.
        SelectCurrencyCode(CurrentEntity.BaseCurrencyCode)

    End Sub

    Private Sub lnkOn_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        txtPasswordProtection.Text = "On"
    End Sub

    Private Sub lnkOff_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        txtPasswordProtection.Text = "Off"
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not strFormState.Equals(Utilities.ControlState(Me)) Then
            If MessageBox.Show("Some information has been changed. Do you wish to Save changes before Exit?", _
                                "Save Changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If Not SaveChanges() Then
                    Exit Sub
                End If

            End If

        End If


        Me.Close()
    End Sub

    Private Sub cmbCulture_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCulture.SelectedIndexChanged
        'Whenever the culture changes, reload the list of types, and set the
        'base currency for the entity to the relevant currency
        cmbType.Items.Clear()
        ' Entity types depend on the culture, so the list is rebuilt on every change. The entity's
        ' saved type is then reselected; if that type is not in the new list, nothing is selected.
        cmbType.Items.AddRange(Controller.LoadEntityTypes(CType(cmbCulture.SelectedItem, CultureDisplay).CultureInfo).ToArray)
        cmbType.SelectedItem = CurrentEntity.EntityType

        If TypeOf cmbCulture.SelectedItem Is CultureDisplay Then
            'Set the base currency according to which culture was selected
            If CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("Australia") Then
                SelectCurrencyCode("AUD")

            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("Canada") Then
                SelectCurrencyCode("CAD")

            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("Eire") Then
                SelectCurrencyCode("EUR")

            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("United Kingdom") Then
                SelectCurrencyCode("GBP")

            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("United States") Then
                SelectCurrencyCode("USD")

            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("New Zealand") Then
                SelectCurrencyCode("NZD")

            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).EnglishName.Contains("Hong Kong") Then
                SelectCurrencyCode("HKD")

            Else
                cmbBaseCurrency.SelectedIndex = 0
            End If

        Else
            cmbBaseCurrency.SelectedIndex = 0
        End If

    End Sub

    Private Sub SelectCurrencyCode(ByVal argCode As String)

        Dim strCurrencyCode As String

        ' Reset to the placeholder first, so an unknown code leaves "-- Select --" showing rather
        ' than the previous choice.
        cmbBaseCurrency.SelectedIndex = 0

        For Each o As Object In cmbBaseCurrency.Items
            strCurrencyCode = CType(o, String)
            ' Matches on the "CODE - name" prefix. For example, "GBP" selects the first item that
            ' starts with "GBP". The loop stops at the first hit.
            If strCurrencyCode.StartsWith(argCode) Then
                cmbBaseCurrency.SelectedItem = strCurrencyCode
                Exit Sub
            End If
        Next

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndExit.Click
        ' The entity is persisted and the form closed only when validation passes. On failure the
        ' form stays open with the error already shown.
        If SaveChanges() Then
            Controller.SaveCurrentEntity(False)
            Me.Close()
        End If

    End Sub

    Private Function SaveChanges() As Boolean

        ' The checks run in order, and the first failure shows a message and returns False without
        ' touching CurrentEntity.
        If txtName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a Name for this entity.", "Name is Blank.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf dtcDateFormed.DateValue = #12:00:00 AM# Then
            MessageBox.Show("Please enter a valid date in the Date Formed field.", "Date Formed is blank.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf dtcDateFormed.DateValue > Today Then
            MessageBox.Show("Date Formed may not be in the future.", "Date Formed after Today.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf txtPassword.Text.Trim.Length <> 0 OrElse txtConfirmPassword.Text.Trim.Length <> 0 Then
            ' only test for password if either text has been entered. This allows no password at all.
            If txtPassword.Text.Trim.Length < 4 Then
                MessageBox.Show("Please enter a password that is at least 4 characters.", "Password is too short.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False

                ' if at least one character is entered into the Password box, but not exactly matched in the
                ' Confirm Password box, then display an error
            ElseIf Not txtPassword.Text.Trim.Equals(txtConfirmPassword.Text.Trim) Then
                MessageBox.Show("The text entered into the Password and Confirm Password fields does not match.", "Passwords must match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Else
            ' With both boxes empty, the user must confirm. Yes is the default button, and No
            ' returns focus to the password box and cancels the save.
            If MessageBox.Show("You have not entered a password." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Are you sure you wish to continue without a password?", _
                                "Continue without a password?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                txtPassword.Focus()
                Return False
            End If

        End If

        ' The accounting-period and currency checks form a second chain, reached only after the
        ' name, date formed and password checks have passed. A start date equal to the end date is
        ' accepted.
        If Me.dtcAccountingStartDate.DateValue = #12:00:00 AM# Then
            MessageBox.Show("Please enter a valid date for Accounting Period Start Date.", "Not a Vaild Date.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf Me.dtcAccountingEndDate.DateValue = #12:00:00 AM# Then
            MessageBox.Show("Please enter a valid date for Accounting Period End Date.", "Not a Vaild Date.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf Me.dtcAccountingStartDate.DateValue > Me.dtcAccountingEndDate.DateValue Then
            MessageBox.Show("Accounting Period Start Date has been entered as being after the End Date.", "Invalid Date Combination.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf cmbBaseCurrency.SelectedIndex = 0 Then
            MessageBox.Show("Please select a base currency for this entity.", "No base currency selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbBaseCurrency.DroppedDown = True
            Return False

        Else

            With CurrentEntity
                .Name = txtName.Text.Trim
                ' Type and culture are written only when a culture is selected. Otherwise the
                ' entity keeps its existing values.
                If TypeOf cmbCulture.SelectedItem Is CultureDisplay Then
                    .EntityType = CType(cmbType.SelectedItem, String)
                    .CultureInfo = CType(cmbCulture.SelectedItem, CultureDisplay).CultureInfo
                End If
                ' Takes the code prefix of the combo text, so "USD - ..." gives "USD". Index 0 was
                ' already rejected above.
                .BaseCurrencyCode = CType(cmbBaseCurrency.SelectedItem, String).Substring(0, 3)
                .DateFormed = dtcDateFormed.DateValue
                .Password = txtPassword.Text.Trim
                ' PasswordOn is True only when the text box reads "On", in any letter case.
                .PasswordOn() = txtPasswordProtection.Text.Trim.ToUpper.Equals("ON")
                .DataFolder = fslDataSourceFolder.txtFolder.Text
                .BackupFolder = fslBackupFolder.txtFolder.Text
                .AttachmentsFolder = fslAttachmentsFolder.txtFolder.Text
                .LastBackup = Me.dtcLastBackupDate.DateValue
                .StartOfPeriod = dtcAccountingStartDate.DateValue
                .EndOfPeriod = dtcAccountingEndDate.DateValue
                .UseStandardMenu = RadStandardMenu.Checked
                .WebPreferences.AffiliateNews = chkAffiliateNews.Checked
                .WebPreferences.AffiliateSpecialOffer = chkAffiliateSpecialOffer.Checked
                .WebPreferences.ElsaRexNews = chkElsaRexNews.Checked
                .WebPreferences.ElsaRexSpecialOffer = chkElsaRexSpecialOffer.Checked
                If RadToolTipYes.Checked Then
                    .ShowToolTips = True
                Else
                    .ShowToolTips = False
                End If
            End With

            ' Retaking the snapshot makes the just-saved values the new baseline for detecting
            ' unsaved changes.
            strFormState = Utilities.ControlState(Me)

            Return True

        End If
    End Function

    ''' <summary>
    ''' This only updates the text box. SaveChanges sets CurrentEntity.PasswordOn from the text
    ''' box.
    ''' </summary>
    Private Sub lnkOn_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOn.LinkClicked
        txtPasswordProtection.Text = "On"
    End Sub

    Private Sub lnkOff_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOff.LinkClicked
        txtPasswordProtection.Text = "Off"
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Validates and updates CurrentEntity but, unlike Save and Exit, does not call
        ' Controller.SaveCurrentEntity and keeps the form open.
        Me.SaveChanges()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes without saving. FormClosing still runs, but since CurrentEntity is unchanged, the
        ' menu stays as it was.
        Me.Close()
    End Sub
#End Region
End Class
