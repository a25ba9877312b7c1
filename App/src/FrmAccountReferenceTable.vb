''' <summary>
''' A form that shows the current entity's account references as one row per key, sorted by key, and
''' writes the rows back into that collection on save. ReloadTable builds the rows and snapshots the
''' panel's control state. Exit compares the live state with that snapshot to decide whether to
''' offer a save. Saving retakes the snapshot. Refresh calls
''' SetupUtilities.MakeDefaultAccountReferenceTable and reloads.
''' </summary>
Public Class FrmAccountReferenceTable

    ''' <summary>
    ''' Snapshot from Utilities.ControlState, retaken after each load and save, that btnExit_Click
    ''' compares against.
    ''' </summary>
    Private strState As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Utilities.SetToLocal(CType(Me, Windows.Forms.Form))

    End Sub

    Private Sub FrmAccountReferenceTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "AccountReferenceTable.htm")

        ReloadTable()
    End Sub


    Private Sub ReloadTable()
        pnlLines.Controls.Clear()

        ' Keys are copied into an ArrayList so they can be sorted, which fixes the row order.
        Dim aryKeys As New ArrayList(GlobalValues.CurrentEntity.AccountReferences.Keys)
        aryKeys.Sort()
        For Each strKey As String In aryKeys
            Dim alLine As New AccountReferenceLine
            ' The stored value is looked up as an account number. If nothing matches, objAccount
            ' is Nothing and the label keeps its default text.
            Dim objAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CStr(GlobalValues.CurrentEntity.AccountReferences(strKey)))
            alLine.lblReferenceName.Tag = strKey
            ' The key goes on the label's Tag and the original stored value on the row's Tag, so
            ' SaveChanges can rebuild each entry.
            alLine.Tag = GlobalValues.CurrentEntity.AccountReferences(strKey)
            If objAccount IsNot Nothing Then
                alLine.lblReferenceName.Text = objAccount.Name + " (" + System.Enum.GetName(GetType(AccountType), objAccount.Type) + ")"
            End If
            ' Count is read before this row is added, so rows are 24 pixels apart: the third row
            ' (count 2) sits at y=48.
            alLine.Location = New Point(0, pnlLines.Controls.Count * 24)

            If pnlLines.Controls.Count Mod 2 <> 0 Then alLine.BackColor = System.Drawing.SystemColors.ControlLight

            pnlLines.Controls.Add(alLine)
            alLine.aclAccount.Account = objAccount
            alLine.aclAccount.atxAccount.SelectionStart = 0
            alLine.aclAccount.atxAccount.ReadOnly = True
        Next


        'store how all the controls look like at the beginning
        strState = Utilities.ControlState(pnlLines)

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'has the user made changes?
        If strState.Equals(Utilities.ControlState(pnlLines)) = False Then

            ' Cancel matches neither case, so the form stays open.
            Select Case Windows.Forms.MessageBox.Show("It looks like some of the information on this screen has changed." + ControlChars.CrLf + ControlChars.CrLf + _
             "Would you like to Save this information before Exiting?", "Save Changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                Case Windows.Forms.DialogResult.Yes
                    SaveChanges()
                    Me.Close()
                Case Windows.Forms.DialogResult.No
                    Me.Close()
            End Select

        Else

            Me.Close()

        End If

    End Sub

    Private Sub SaveChanges()
        ' The collection is emptied and refilled from every row in panel order.
        GlobalValues.CurrentEntity.AccountReferences.Clear()

        For Each alLine As AccountReferenceLine In pnlLines.Controls
            ' A row without an account writes back its original value, so an unmatched number
            ' survives a save.
            If alLine.aclAccount.Account Is Nothing Then
                GlobalValues.CurrentEntity.AccountReferences.Add(alLine.lblReferenceName.Tag, alLine.Tag)
            Else
                GlobalValues.CurrentEntity.AccountReferences.Add(alLine.lblReferenceName.Tag, alLine.aclAccount.Account.Number)
            End If
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'save all settings
        SaveChanges()

        ' Retaking the snapshot stops Exit from prompting again right after a save.
        strState = Utilities.ControlState(pnlLines)

        Windows.Forms.MessageBox.Show("Changes to the Account Reference Table have been saved.", "Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnRefreshFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshFromFile.Click
        If Windows.Forms.MessageBox.Show("Are you sure you would like to refresh the Account Reference Table from file?" + ControlChars.CrLf + ControlChars.CrLf + _
           "This will completely refresh the Account Reference Table and you will lose any changes made." + ControlChars.CrLf + ControlChars.CrLf + _
           "Proceed?", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            'refresh from file
            SetupUtilities.MakeDefaultAccountReferenceTable(GlobalValues.CurrentEntity.CultureInfo)

            ' Reloading rebuilds the rows and the snapshot, discarding any unsaved edits.
            ReloadTable()
        End If

    End Sub

End Class
