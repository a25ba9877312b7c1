Imports System.IO

''' <summary>
''' Maintains the exchanges of CurrentEntity. Edits are held in memory on the Exchange objects and
''' written through Controller.SaveCurrentEntity.
''' </summary>
Public Class FrmExchanges
    Inherits System.Windows.Forms.Form

#Region " Private Variables "

    Private enuMode As FormMode             'Current form mode
    Private objCurrentExchange As Exchange  'Current exchange being viewed / edited.
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Used by SetDefaultCursor to call itself back on the UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()

#End Region

#Region " Properties "

    Public Property SelectedNode() As TreeNode
        'Storage for the currently selected node
        Get
            Return Me.NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            Me.NdSelectedNode = Value
        End Set
    End Property
    Public Property FormState() As String
        'Storage for the form State.
        Get
            Return Me.StrFormState
        End Get
        Set(ByVal Value As String)
            Me.StrFormState = Value
        End Set
    End Property

#End Region

#Region " Page Level Variables "

    ''' <summary>
    ''' Snapshot of grpMain from Utilities.ControlState, taken when a record is loaded or Add
    ''' starts. Nothing means no changes are tracked and no save prompt is shown.
    ''' </summary>
    Private StrFormState As String
    Private NdSelectedNode As TreeNode
    ''' <summary>
    ''' Set by SaveChanges when the record could not be saved.
    ''' </summary>
    Private blnSaveFailed As Boolean

#End Region

#Region " Form Events "

    Private Sub FrmExchanges_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load in the form
        Utilities.CascadeHelp(Me, "Exchanges.htm")

        'Populate the treeview
        Call DrawTree()

        'Set the mode to view
        Me.Mode = FormMode.View

    End Sub

#End Region

#Region " Form Mode Changing Sub "

    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            Select Case Value
                Case FormMode.Add
                    ' Add mode
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    lnkRefresh.Visible = False
                    trvItems.Enabled = False

                    ' Clear all the cotnrols here
                    Utilities.ClearControls(Me.grpMain)

                    grpMain.Enabled = True

                Case FormMode.View
                    ' View mode
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    lnkRefresh.Visible = True
                    trvItems.Enabled = True
                    grpMain.Enabled = False

            End Select

            ' Modes other than Add and View change only the stored value, not the controls.
            enuMode = Value

        End Set
    End Property

#End Region

#Region " Display Sub "

    Private Sub DrawTree()

        'Clear the nodes
        trvItems.Nodes.Clear()

        'Get all the exchanges
        Dim nstart As New TreeNode("Exchanges")
        ' Sorting a copy leaves the collection's own order untouched. The order comes from
        ' Exchange's own comparison.
        Dim arlCurrentItems As New ArrayList(CurrentEntity.ExchangeCollection.Items)
        arlCurrentItems.Sort()
        Dim i As Exchange
        For Each i In arlCurrentItems
            Dim nCurrent As New TreeNode(i.Name)
            ' The Tag holds the Exchange from the collection itself. AfterSelect and
            ' btnRemove_Click read it back from here.
            nCurrent.Tag = i
            nstart.Nodes.Add(nCurrent)
        Next
        'Now add the nodes in
        trvItems.Nodes.Add(nstart)
        nstart.Expand()

    End Sub

#End Region

#Region " Main Command Button Click Events "

    ''' <summary>
    ''' Yes saves then closes, No closes without saving, and Cancel or a failed save keeps the form open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        'Prompt user to save changes
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim result As DialogResult
                result = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.Yes Then
                    ' SaveChanges redraws trvItems, which can change the selection. AfterSelect is
                    ' detached so that change does not re-enter this prompt during the save.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Call SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If blnSaveFailed Then Exit Sub
                ElseIf result = DialogResult.No Then
                    ' Discarding clears the snapshot so the caller carries on without prompting
                    ' again.
                    Me.FormState = Nothing
                ElseIf result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        Me.Close()

    End Sub
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click

        'Prompt user to save changes
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim result As DialogResult
                result = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Call SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If blnSaveFailed Then Exit Sub
                ElseIf result = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        ' Set the mode to add
        Me.Mode = FormMode.Add
        ' With no current exchange, SaveChanges takes its Add-mode path instead of writing to a
        ' selected record. The snapshot below is of the blank fields, so leaving Add mode prompts
        ' to save only if something was typed.
        objCurrentExchange = Nothing

        ' Clear the boxes
        Utilities.ClearControls(Me.grpMain)

        'Set the form state
        Me.FormState = Utilities.ControlState(Me.grpMain)

        'Set the selected node
        Me.SelectedNode = Nothing

    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Set the mode back to normal
        Me.Mode = FormMode.View
        Me.grpMain.Enabled = False

        ' Clear the cotnrols
        Utilities.ClearControls(Me.grpMain)

        'Clear the current objects
        objCurrentExchange = Nothing

        ' Set the form state
        Me.FormState = Nothing
        Me.SelectedNode = Nothing

    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' Add the exchange to the list
        If Me.ValidateInformation Then

            ' Check to see if code already exists
            Dim objCheck As Exchange
            ' Uniqueness is by suffix only, so two exchanges may share a name.
            objCheck = CurrentEntity.ExchangeCollection.GetBySuffix(Me.txtSuffix.Text)
            If Not objCheck Is Nothing Then
                MessageBox.Show("There is already an exchange with this code." & ControlChars.CrLf & ControlChars.CrLf & "Please enter a unique code.", "Duplicate Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Add to the entity
            Dim objExchange As Exchange
            objExchange = CreateItem()

            CurrentEntity.ExchangeCollection.Add(objExchange)

            ' Clear the boxes
            Utilities.ClearControls(Me.grpMain)
            grpMain.Enabled = False

            ' Set mode back to normal
            Me.Mode = FormMode.View

            ' Refresh the tree
            Call DrawTree()

            'Clear the current objects
            objCurrentExchange = Nothing

            ' Set the form state
            Me.FormState = Nothing
            Me.SelectedNode = Nothing

        End If

    End Sub

#End Region

#Region " Tree View Events "

    Private Sub trvItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        'Check if we have made a change that needs to be saved.
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(grpMain)) Then

                Dim result As DialogResult
                result = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Call SaveChanges()
                    If blnSaveFailed Then
                        ' The edited record stays selected, as on Cancel, so its edits are kept.
                        If Not Me.SelectedNode Is Nothing Then Me.trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        Exit Sub
                    End If
                    ' The save may redraw the tree, so the clicked exchange is selected again in it.
                    If Not e.Node.Tag Is Nothing AndAlso Me.trvItems.Nodes.Count > 0 Then
                        Dim nCurrent As TreeNode
                        For Each nCurrent In Me.trvItems.Nodes(0).Nodes
                            If nCurrent.Tag Is e.Node.Tag Then
                                Me.trvItems.SelectedNode = nCurrent
                                Exit For
                            End If
                        Next
                    End If
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                ElseIf result = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf result = DialogResult.Cancel Then
                    If Not Me.SelectedNode Is Nothing Then
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        ' Putting the previous node back would raise AfterSelect again and repeat
                        ' this prompt, so the handler is detached while the selection is restored.
                        ' On Cancel the newly clicked record is never loaded.
                        Me.trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    End If
                    Exit Sub
                End If

            End If
        End If

        'Clear the current objects
        objCurrentExchange = Nothing

        ' The "Exchanges" root node has no Tag, so selecting it clears and disables the fields.
        If Not Me.trvItems.SelectedNode Is Nothing AndAlso Not Me.trvItems.SelectedNode.Tag Is Nothing AndAlso TypeOf Me.trvItems.SelectedNode.Tag Is Exchange Then

            grpMain.Enabled = True
            'We have clicked on an exchange - expand it out.
            objCurrentExchange = CType(Me.trvItems.SelectedNode.Tag, Exchange)
            ' DrawCodeTree reads objCurrentExchange rather than the argument, so
            ' objCurrentExchange must be set before this call.
            Call ShowExchange(CType(Me.trvItems.SelectedNode.Tag, Exchange))
            ' The snapshot is taken after the fields are filled, so later comparisons flag only
            ' the user's edits, not the load itself.
            Me.FormState = Utilities.ControlState(Me.grpMain)
            Me.SelectedNode = Me.trvItems.SelectedNode
        Else
            Utilities.ClearControls(Me.grpMain)
            grpMain.Enabled = False
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If

    End Sub
    Private Sub ShowExchange(ByVal argExchange As Exchange)

        Dim objExchange As Exchange
        objExchange = argExchange

        'Simply exchange everything onto the text boxes
        txtName.Text = objExchange.Name
        txtCountry.Text = objExchange.Country
        txtSuffix.Text = objExchange.Suffix
        txtCurrencyCode.Text = objExchange.CurrencyCode
        txtDelimiter.Text = objExchange.DataDelimitingCharacter

        'Draw the known codes for this exchange
        Call DrawCodeTree()

        objExchange = Nothing

    End Sub

#End Region

#Region " Sub to save changes/data "

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Call SaveChanges()
        If blnSaveFailed Then Exit Sub
        Me.FormState = Nothing
        Me.SelectedNode = Nothing

    End Sub
    Private Function ValidateInformation() As Boolean

        ' Name, country, currency code and delimiter are required
        If txtName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a name for this exchange.", "Blank Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtName.Focus()
            Return False
        End If
        If txtCountry.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a city for this exchange.", "Blank City", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCountry.Focus()
            Return False
        End If
        If txtCurrencyCode.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a 3 letter currency code for this exchange.", "Blank Currency Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCurrencyCode.Focus()
            Return False
        End If
        ' Trim runs first, so a delimiter of only spaces or a tab counts as blank and is rejected
        ' here.
        If txtDelimiter.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a delimiting character for data files.  This is typically a comma or a semicolon.", "No Delimiter Entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtDelimiter.Focus()
            Return False
        End If

        ' A trimmed delimiter longer than one character, for example ";;", is kept only if the
        ' user answers Yes.
        If txtDelimiter.Text.Trim.Length > 1 Then
            Dim objResponse As DialogResult
            objResponse = MessageBox.Show("The delimiter entered is more than one character in length.  This is likely to be incorrect." & ControlChars.CrLf & ControlChars.CrLf & "There may be errors in reading data for this exchange in future." & ControlChars.CrLf & ControlChars.CrLf & "Do you wish to continue anyway?", "Delimiter Too Long", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If objResponse = DialogResult.No Then
                Me.txtDelimiter.Focus()
                Return False
            End If
        End If

        Return True

    End Function
    Private Function CreateItem() As Exchange

        'Adds a new item with the currently selected information.
        Dim objExchange As New Exchange(txtCountry.Text.Trim, txtName.Text.Trim, txtSuffix.Text.Trim, txtCurrencyCode.Text.Trim, txtDelimiter.Text.Trim)
        Return objExchange

    End Function
    ''' <summary>
    ''' Three paths. An existing exchange is updated in memory and the entity saved. In Add mode
    ''' with no current exchange, this only validates and saves the entity file, since the new
    ''' object is added in btnAdd_Click. With neither, the entity is saved and the user is told so.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal argRefreshAfter As Boolean = True)

        blnSaveFailed = False

        ' Saves changes
        If Not objCurrentExchange Is Nothing OrElse Mode = FormMode.Add Then
            If ValidateInformation() Then
                'Saving changes - just post the changes in ram, refresh the tree and return to view mode.
                If Not objCurrentExchange Is Nothing Then
                    'Edit the existing item

                    ' Check to see if a changed code already exists on another exchange. An
                    ' unchanged code is kept: the default US exchanges share the empty one.
                    Dim objCheck As Exchange
                    objCheck = CurrentEntity.ExchangeCollection.GetBySuffix(txtSuffix.Text.Trim)
                    If Not objCheck Is Nothing AndAlso Not objCheck Is objCurrentExchange _
                            AndAlso Not objCurrentExchange.Suffix.Trim.ToUpper.Equals(txtSuffix.Text.Trim.ToUpper) Then
                        MessageBox.Show("There is already an exchange with this code." & ControlChars.CrLf & ControlChars.CrLf & "Please enter a unique code.", "Duplicate Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        blnSaveFailed = True
                        Exit Sub
                    End If

                    'Properties are stored by reference, so only need to be updated here, the entities collection
                    'contains a reference to the original object and the objCurrentExchange is simply a pointer to this

                    With objCurrentExchange
                        .Suffix = txtSuffix.Text.Trim
                        .Name = txtName.Text.Trim
                        .Country = txtCountry.Text.Trim
                        .CurrencyCode = txtCurrencyCode.Text.Trim
                        .DataDelimitingCharacter = txtDelimiter.Text.Trim
                    End With

                    ' Every caller here passes True. False would leave the fields and tree as they
                    ' are.
                    If argRefreshAfter = True Then
                        Utilities.ClearControls(Me.grpMain)
                        DrawTree()
                        Me.Mode = FormMode.View
                    End If

                End If

                Controller.SaveCurrentEntity(False)
            Else
                blnSaveFailed = True
                Exit Sub
            End If

        Else
            'We have clicked on the Save/Exit button
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "File Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Skipped when the save failed, so change tracking goes on and the user is asked again.
        Me.FormState = Nothing
        Me.SelectedNode = Nothing

    End Sub

#End Region

#Region " Refresh Codes Code - Goes to default "

    ''' <summary>
    ''' StartReferesh runs on a worker thread, so this call is sent to the UI thread through Invoke.
    ''' Invoke waits for the UI thread, which keeps running because lnkRefresh_LinkClicked pumps
    ''' messages with DoEvents.
    ''' </summary>
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired Then
            Dim objInvokeCursor As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(objInvokeCursor)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub lnkRefresh_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefresh.LinkClicked

        'Prompt user to save changes
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim result As DialogResult
                result = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Call SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If blnSaveFailed Then Exit Sub
                ElseIf result = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        ' Set the mode back to normal
        Me.Mode = FormMode.View
        Me.grpMain.Enabled = False

        ' Clear the cotnrols
        Utilities.ClearControls(Me.grpMain)

        'Clear the current objects
        objCurrentExchange = Nothing


        ' Reset the code table with threading and progress bar
        'Run the refresh in a different thread - so that the progress bar can go on the UI thread.
        Dim thrProcess As New System.Threading.Thread(AddressOf StartReferesh)

        Try
            Me.Cursor = Cursors.WaitCursor

            'Pop up a progress bar on the current thread
            FrmPrg = New FrmReportProgress("Refreshing Code List.......")
            FrmPrg.UpdateSetMinorMessageOnly("Starting refresh please wait...")
            ' No cancel is offered, so the worker ends only by finishing or through the exceptions
            ' it catches.
            FrmPrg.HideCancel()
            FrmPrg.Show()

            'Start converting data in a seperate thread
            thrProcess.Start()

            ' The click handler does not return until the worker ends. DoEvents keeps the form and
            ' the progress window painting meanwhile, and lets the worker's Invoke calls run.
            Do While thrProcess.IsAlive
                Application.DoEvents()
            Loop

            'Refresh the form
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Display the error and continue
            FrmPrg.UpdateSetComplete()
            Me.Cursor = Cursors.Default
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the worker thread started in lnkRefresh_LinkClicked and shares FrmPrg with the UI
    ''' thread. Nothing is refreshed unless defaultcodelist.csv exists in FilesPath.
    ''' </summary>
    Private Sub StartReferesh()

        Try
            ' Check that the file can be found
            If File.Exists(ManageInvestRegistry.FilesPath & "\defaultcodelist.csv") Then

                'Do the refresh
                ExchangesUtility.RefreshCodesWithProgressBar(Me.FrmPrg)

                'Set the default cursor from prev Sub
                Call Me.SetDefaultCursor()

                ' The cursor is reset before completion is reported, so the form shows a normal
                ' cursor while the message box waits.
                FrmPrg.UpdateSetComplete()
                MessageBox.Show("The known code list has been refreshed.", "Refreshed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                FrmPrg.UpdateSetComplete()
                MessageBox.Show("The list of known codes could not be refreshed as there was no file found.", "Could not refresh code list", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Threading.ThreadAbortException
            FrmPrg.UpdateSetComplete()
        Catch ex As InvalidOperationException
            FrmPrg.UpdateSetComplete()
            MessageBox.Show("The list of known codes could not be fully refreshed." & ControlChars.CrLf & ControlChars.CrLf & ex.Message, "Could not refresh code list", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Builds 36 fixed categories, A to Z then 0 to 9, and adds each one even when it is empty.
    ''' Codes are placed by their first character, case-insensitively: "anz" goes under A, "BHP"
    ''' under B and "3MX" under 3. A code starting with any other character appears in no category,
    ''' and an empty code makes Substring(0, 1) throw. Reads objCurrentExchange, which must not be
    ''' Nothing.
    ''' </summary>
    Private Sub DrawCodeTree()

        trvKnownCodes.Nodes.Clear()

        'Convert all the known codes into a collection and sort the collection
        Dim nstart As New TreeNode("Known Codes")

        ' Sort into A, B, C, etc.
        Dim arlLetters As New ArrayList

        Dim strLetters As String
        strLetters = "abcdefghijklmnopqrstuvwxyz0123456789"

        Dim i As Integer
        For i = 0 To strLetters.Length - 1

            Dim NCategory As New TreeNode(strLetters.Substring(i, 1).ToUpper)
            arlLetters.Add(NCategory)
            Dim nCurrentSelection As New ArrayList
            Dim strKnownCode As String
            ' Every code is scanned once per category, so n codes cost 36 × n comparisons.
            For Each strKnownCode In objCurrentExchange.KnownCodes

                If strKnownCode.Substring(0, 1).ToUpper.Equals(strLetters.Substring(i, 1).ToUpper) Then
                    nCurrentSelection.Add(strKnownCode)
                End If

            Next
            nCurrentSelection.Sort()

            Dim strSelectedCode As String
            For Each strSelectedCode In nCurrentSelection
                Dim nc As New TreeNode(strSelectedCode)
                NCategory.Nodes.Add(nc)
            Next

            nstart.Nodes.Add(NCategory)

        Next

        'Now add the nodes in
        trvKnownCodes.Nodes.Add(nstart)
        nstart.Expand()

    End Sub

#End Region

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        'Remove the exchange from the entity
        If Me.trvItems.SelectedNode Is Nothing OrElse Me.trvItems.SelectedNode.Tag Is Nothing Then
            ' Also reached when the root node is selected, since it has no Tag.
            MessageBox.Show("Please select which exchange you would like to remove.", "None Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If RemovalAllowed(CType(Me.trvItems.SelectedNode.Tag, Exchange)) Then
                If MessageBox.Show("Are you sure you would like to permanently remove " & CType(Me.trvItems.SelectedNode.Tag, Exchange).Name & "?", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Remove from the file
                    CurrentEntity.ExchangeCollection.Remove(CType(Me.trvItems.SelectedNode.Tag, ManageInvestObjectBase))

                    ' Clear the boxes
                    Utilities.ClearControls(Me.grpMain)

                    'Update the tree
                    Call DrawTree()

                    ' Set mode back to normal
                    Me.Mode = FormMode.View

                    'Set the current item to nothing so tree doesnt add back in
                    objCurrentExchange = Nothing

                    Me.FormState = Nothing
                    Me.SelectedNode = Nothing

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only assets that are FinancialBase carry an ExchangeID. The first asset listed on
    ''' argExchange stops the check and shows the reason.
    ''' </summary>
    Private Function RemovalAllowed(ByVal argExchange As Exchange) As Boolean

        Dim objAsset As Asset
        For Each objAsset In CurrentEntity.AssetCollection.Items
            If TypeOf objAsset Is FinancialBase Then
                If CType(objAsset, FinancialBase).ExchangeID = argExchange.ID Then
                    MessageBox.Show("There are one or more assets which are tagged as being listed on this exchange, therefore the exchange cannot be removed.", "Asset Listed on this Exchange", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        Next

        Return True

    End Function
End Class
