''' <summary>
''' A Windows Forms editor for the current entity's income tax schedules and the tax brackets filed
''' under each schedule. DrawList builds a tree with schedules as top-level nodes and their brackets
''' as children, and choosing a node loads its record into the fields and into objCurrenTaxSchedule
''' and objCurrenTax. FormState holds a snapshot of grpMain's control state, taken when a record is
''' loaded or an entry begins. The exit, add-new, new-schedule and tree-selection handlers compare
''' that snapshot with the current state and offer to save before moving on. Changes go into
''' GlobalValues.CurrentEntity's schedule collection, and Controller.SaveCurrentEntity writes the
''' entity out.
''' </summary>
Public Class FrmIncomeTax

    ''' <summary>
    ''' Backing field for Mode. Because it is public, assigning it directly stores a mode without
    ''' applying the button layout that the Mode setter performs.
    ''' </summary>
    Public enuMode As FormMode
    ''' <summary>
    ''' The bracket loaded from the selected tree node, or Nothing while adding or while a schedule
    ''' node is selected. SaveIncomeTax and btnRemove find this object by reference in its
    ''' schedule's IncomeTaxes list.
    ''' </summary>
    Public objCurrenTax As IncomeTax
    ''' <summary>
    ''' The schedule that owns the selection: either the selected schedule node or the parent of a
    ''' selected bracket node. btnAddNew refuses to start an entry without it, and brackets are
    ''' added to the collection entry that has its ID.
    ''' </summary>
    Public objCurrenTaxSchedule As IncomeTaxSchedule
    ''' <summary>
    ''' Snapshot string from Utilities.ControlState(grpMain). Nothing means no record is being
    ''' tracked for unsaved changes.
    ''' </summary>
    Private StrFormState As String
    ''' <summary>
    ''' The node whose record is shown, kept so that a cancelled switch or a failed save can select
    ''' it again.
    ''' </summary>
    Private NdSelectedNode As TreeNode

    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            ' The layout is applied before the value is stored. Any value other than Add or View
            ' is stored without changing the controls.
            Select Case Value
                ' Only Add and Cancel are offered and the tree is locked, so objCurrenTaxSchedule
                ' cannot change while a bracket is entered. Only the bracket group is cleared, so
                ' the owning schedule's name and allowance stay visible.
                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    trvTaxes.Enabled = False
                    Utilities.ClearControls(GrpIncomeTaxDetails)
                    grpMain.Enabled = True
                    GrpIncomeTaxDetails.Enabled = True

                ' Clears every field, drops the tree selection and disables editing until a node
                ' is chosen.
                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    trvTaxes.Enabled = True
                    Utilities.ClearControls(grpMain)
                    trvTaxes.SelectedNode = Nothing
                    grpMain.Enabled = False
            End Select
            enuMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks the bracket fields in a fixed order and reports only the first failure, returning
    ''' False. When argCheckDuplicates is set, it scans the current schedule for a bracket that
    ''' matches the entry and asks the user to confirm. Finally the rate must convert to Decimal,
    ''' and a negative rate returns False if the user chooses to change it.
    ''' </summary>
    Private Function ValidateInput(ByVal argCheckDuplicates As Boolean) As Boolean
        Dim objTaxSchedule As IncomeTaxSchedule
        Dim objTaxBracket As IncomeTax
        Dim blnDulicate As Boolean = False

        If TxtShortName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a Short Name.", "No Short Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf DclRate.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a Rate for this tax.", "No rate entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf aclPaidAccount.AccountNumber.Trim.Length = 0 Then
            MessageBox.Show("Please select a paid account for this tax.", "No paid account selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf aclOwingAccount.AccountNumber.Trim.Length = 0 Then
            MessageBox.Show("Please select a owing account for this tax.", "No owing account selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf DctFrom.DateValue = CDate(Nothing) Or DctTo.DateValue = CDate(Nothing) Then
            MessageBox.Show("Please enter a valid date range for this tax.", "Invaild Date.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else

            If argCheckDuplicates Then
                ' Only the schedule whose ID equals objCurrenTaxSchedule.ID is scanned, so this
                ' path needs objCurrenTaxSchedule to be set. btnAddNew enters Add mode only when
                ' it is.
                For Each objTaxSchedule In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items
                    If objTaxSchedule.ID.Equals(objCurrenTaxSchedule.ID) Then
                        If Not objTaxSchedule.IncomeTaxes Is Nothing AndAlso objTaxSchedule.IncomeTaxes.Count Then
                            For Each objTaxBracket In objTaxSchedule.IncomeTaxes
                                ' A duplicate must match both limits, the flat fee, the rate, the
                                ' no-upper-limit flag and both dates. The short name and accounts
                                ' are not compared. IsNumeric comes before CDec, so a non-numeric
                                ' rate simply fails the match and is reported by the Try block
                                ' below.
                                If objTaxBracket.MinimumIncomeLevel = CurLowerLimit.DecimalValue AndAlso _
                                    objTaxBracket.MaximumIncomeLevel = CurUpperLimit.DecimalValue AndAlso _
                                    objTaxBracket.SetAmount = CurFlatFee.DecimalValue AndAlso _
                                    IsNumeric(DclRate.Text) AndAlso objTaxBracket.MarginalRate = CDec(DclRate.Text) AndAlso _
                                    objTaxBracket.UpperLimit = ChkNoUpperLimit.Checked AndAlso _
                                    objTaxBracket.DateFrom = DctFrom.DateValue AndAlso objTaxBracket.DateTo = DctTo.DateValue Then
                                    blnDulicate = True
                                    Exit For
                                End If
                            Next
                        End If
                        ' Leaves the outer loop once the inner loop has found a match.
                        If blnDulicate Then Exit For
                    End If
                Next

                If blnDulicate Then
                    If MessageBox.Show("There is already another income tax bracket in the system with the same Upper Limit, Lower Limit, Marginal Rate and Flat Fee for the given date range." & Environment.NewLine & Environment.NewLine & "Are you sure you want to create this tax bracket?", "Duplicate", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                        Return False
                    End If
                End If

            End If

            ' CDec throws on text it cannot convert, and the Catch turns that into the not-numeric
            ' message. For example, "7.5" passes, "-2" triggers the negative-rate prompt and "abc"
            ' returns False.
            Try
                Dim decRate As Decimal = CDec(DclRate.Text.Trim)

                ' A negative rate is kept if the user answers No.
                If decRate < 0 Then
                    If MessageBox.Show("The Tax Rate entered for this tax is negative." & Environment.NewLine & _
                    "This is very unusual." & Environment.NewLine & Environment.NewLine & _
                    "It is recommended that you change this amount. Would you like to do so?", _
                    "Negative Tax Rate.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Return False
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("The value entered in the Rate field is not numeric.  Please enter a numeric Tax Rate.", "Not a Number.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

            Return True

        End If
    End Function

    ''' <summary>
    ''' Abandons a new bracket or schedule entry. The switch to View clears the fields and deselects
    ''' the tree. FormState is reset so that later handlers do not compare against the snapshot
    ''' taken when the entry began.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        LnkNewSchedule.Enabled = True
        objCurrenTax = Nothing
        objCurrenTaxSchedule = Nothing
        Mode = FormMode.View
        FormState = Nothing ' reset formstate incase the cancel was dclicked.
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' On Yes, the AfterSelect handler is detached during the save so that selection changes made
    ''' by the save do not raise the prompt again. If FormState is still set afterwards, the save
    ''' did not complete and the form stays open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim Result As DialogResult
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Result = MessageBox.Show("The contents of this record has been changed." & Environment.NewLine & _
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Result = DialogResult.Yes Then
                    RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    SaveIncomeTax(True)
                    AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf Result = DialogResult.No Then
                    FormState = Nothing
                ElseIf Result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same unsaved-change prompt as btnExit. A completed save sets objCurrenTaxSchedule
    ''' to Nothing, so after a Yes answer this handler reaches the error message rather than Add
    ''' mode.
    ''' </summary>
    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim Result As DialogResult
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Result = MessageBox.Show("The contents of this record has been changed." & Environment.NewLine & _
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Result = DialogResult.Yes Then
                    RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    SaveIncomeTax(True)
                    AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf Result = DialogResult.No Then
                    FormState = Nothing
                ElseIf Result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        If Not objCurrenTaxSchedule Is Nothing Then
            ' The snapshot is taken after the default accounts are filled in, so the defaults
            ' alone do not count as an edit on exit or reselection.
            Mode = FormMode.Add
            objCurrenTax = Nothing
            GetDefaultAccounts()
            TxtShortName.Focus()
            FormState = Utilities.ControlState(grpMain)
            SelectedNode = Nothing
        Else
            MessageBox.Show("Please select a Income Tax Schedule item under which you want to add new Income Tax Brackets.", "Income Tax Schedule not selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Pre-fills both account pickers from the entity's AccountReferences under the keys "ITXEXP"
    ''' and "ITXPYBL", calling ToString on the stored values.
    ''' </summary>
    Private Sub GetDefaultAccounts()
        aclPaidAccount.AccountNumber = GlobalValues.CurrentEntity.AccountReferences("ITXEXP").ToString()
        aclOwingAccount.AccountNumber = GlobalValues.CurrentEntity.AccountReferences("ITXPYBL").ToString()
    End Sub

    ''' <summary>
    ''' The arguments follow the IncomeTax constructor's order: lower limit, upper limit, rate, flat
    ''' fee, from date, to date, no-upper-limit flag, short name. CDec on the rate relies on
    ''' ValidateInput having passed first. The accounts are set after construction.
    ''' </summary>
    Private Function CreateTax() As IncomeTax
        Dim objIncomeTax As IncomeTax
        objIncomeTax = New IncomeTax(CurLowerLimit.DecimalValue, CurUpperLimit.DecimalValue, CDec(DclRate.Text.Trim), CurFlatFee.DecimalValue, DctFrom.DateValue, DctTo.DateValue, ChkNoUpperLimit.Checked, TxtShortName.Text.Trim)
        objIncomeTax.PaidAccountNumber = aclPaidAccount.AccountNumber
        objIncomeTax.OwingAccountNumber = aclOwingAccount.AccountNumber
        Return objIncomeTax
    End Function

    ''' <summary>
    ''' Deletes the selected bracket or schedule after confirmation, then redraws and saves the
    ''' entity. A bracket is removed by reference as objCurrenTax from the schedule that has
    ''' objCurrenTaxSchedule's ID, and AfterSelect sets both whenever a bracket node is chosen.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim objCurrentSchedule As IncomeTaxSchedule

        If trvTaxes.SelectedNode Is Nothing OrElse (trvTaxes.SelectedNode.Tag Is Nothing AndAlso (TypeOf (trvTaxes.SelectedNode.Tag) Is IncomeTax OrElse TypeOf (trvTaxes.SelectedNode.Tag) Is IncomeTaxSchedule)) Then
            MessageBox.Show("Please select which Tax you would like to Remove, and try again.", "No Income Tax Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            ' Any selected node whose Tag is not an IncomeTax is handled as a schedule below.
            If TypeOf (trvTaxes.SelectedNode.Tag) Is IncomeTax Then
                If MessageBox.Show("Are you sure you wish to permanently remove " & objCurrenTax.Description & " from the Tax Brackets?" & Environment.NewLine & Environment.NewLine & "Please note that this does not remove any of the associated accounts.", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Re-fetches the schedule from the collection by ID, and removes the bracket
                    ' only if it is still in that schedule's list.
                    objCurrentSchedule = CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule)
                    If Not objCurrentSchedule Is Nothing Then
                        If Not objCurrentSchedule.IncomeTaxes Is Nothing AndAlso objCurrentSchedule.IncomeTaxes.Contains(objCurrenTax) Then
                            CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule).IncomeTaxes.Remove(objCurrenTax)
                        End If
                    End If
                    ' The tree is redrawn before View mode clears the fields, and the entity is
                    ' saved last.
                    DrawList()
                    Mode = FormMode.View
                    Controller.SaveCurrentEntity(False)
                End If

            Else
                ' Removing a schedule also drops its brackets from the tree, because DrawList
                ' creates bracket nodes only from schedules in the collection.
                If MessageBox.Show("Are you sure you wish to permanently remove " & objCurrenTaxSchedule.Name & " from the Income Tax Schedules?" & Environment.NewLine & Environment.NewLine & "Please note that this does not remove any of the associated accounts.", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    objCurrentSchedule = CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule)
                    If Not objCurrentSchedule Is Nothing Then
                        GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Remove(objCurrentSchedule)
                    End If
                    DrawList()
                    Mode = FormMode.View
                    Controller.SaveCurrentEntity(False)
                End If
            End If

            ' Stops the next selection from comparing against the deleted record.
            FormState = Nothing
            SelectedNode = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch. Each schedule becomes a top-level node tagged with its
    ''' object, and each bracket becomes a child tagged with its IncomeTax. AfterSelect relies on
    ''' these Tags and on a bracket's Parent being its schedule. A schedule whose IncomeTaxes is
    ''' Nothing gets a childless node.
    ''' </summary>
    Private Sub DrawList()
        Dim objSchedule As IncomeTaxSchedule
        Dim objIncomeTax As IncomeTax
        Dim newScheduleNode As TreeNode
        Dim newTaxNode As TreeNode

        trvTaxes.Nodes.Clear()
        For Each objSchedule In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items
            newScheduleNode = New TreeNode(objSchedule.Name)
            newScheduleNode.Tag = objSchedule
            If Not objSchedule.IncomeTaxes Is Nothing Then
                For Each objIncomeTax In objSchedule.IncomeTaxes
                    newTaxNode = New TreeNode(objIncomeTax.Description)
                    newTaxNode.Tag = objIncomeTax
                    newScheduleNode.Nodes.Add(newTaxNode)
                Next
            End If
            trvTaxes.Nodes.Add(newScheduleNode)
        Next
        trvTaxes.ExpandAll()
    End Sub

    ''' <summary>
    ''' Validates the entry with the duplicate check, builds the bracket and appends it to the
    ''' schedule that has objCurrenTaxSchedule's ID, then returns to View and redraws. Unlike
    ''' removal, this handler does not call Controller.SaveCurrentEntity, so the bracket stays in
    ''' memory until a later save.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim objIncomeTax As IncomeTax
        Dim objCurrentSchedule As IncomeTaxSchedule

        If ValidateInput(True) Then
            objIncomeTax = CreateTax()
            objCurrentSchedule = CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule)
            If Not objCurrentSchedule Is Nothing Then
                CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule).IncomeTaxes.Add(objIncomeTax)
            End If
            Mode = FormMode.View
            LnkNewSchedule.Enabled = True
            DrawList()
            objCurrenTax = Nothing
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The tree is redrawn only when SaveIncomeTax cleared FormState, which happens only on paths
    ''' that reach its end.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveIncomeTax()
        If Not FormState Is Nothing Then Exit Sub
        DrawList()
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Takes one of three paths. A selected bracket is validated and rewritten. A selected schedule
    ''' has its name and allowance updated. Otherwise the entity file is simply saved. A failed
    ''' check returns with FormState still set, so callers can tell that nothing was saved.
    ''' </summary>
    Private Sub SaveIncomeTax(Optional ByVal BlnDrawTree As Boolean = True)

        Dim objCurrentSchedule As IncomeTaxSchedule
        Dim objCurrentScheduleForName As IncomeTaxSchedule
        Dim blnValidated As Boolean

        ' With no schedule selected, control goes to the last branch, which only saves the entity
        ' file.
        If Not objCurrenTaxSchedule Is Nothing Then
            ' The bracket path needs both a loaded bracket object and a bracket node that is still
            ' selected.
            If Not objCurrenTax Is Nothing AndAlso Not trvTaxes.SelectedNode Is Nothing AndAlso TypeOf (trvTaxes.SelectedNode.Tag) Is IncomeTax Then

                blnValidated = ValidateInput(False)

                If blnValidated Then
                    ' Trailing spaces and percent signs are stripped before the check, so "7.5 %"
                    ' is read as 7.5.
                    If Not IsNumeric(DclRate.Text.TrimEnd(" %".ToCharArray)) Then
                        MessageBox.Show("The value entered for Rate could not be converted to a numerical figure." & Environment.NewLine & "Please change this value and try again.", "Rate Not Numeric", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    objCurrentSchedule = CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule)
                    If Not objCurrentSchedule Is Nothing Then
                        ' The bracket is taken out, edited and added back through the schedule
                        ' fetched by ID. If the object is no longer in the list, its fields are
                        ' left unchanged but the entity is still saved below.
                        If objCurrentSchedule.IncomeTaxes.Contains(objCurrenTax) Then
                            CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule).IncomeTaxes.Remove(objCurrenTax)
                            objCurrenTax.Description = TxtShortName.Text.Trim
                            objCurrenTax.DateTo = DctTo.DateValue
                            objCurrenTax.DateFrom = DctFrom.DateValue
                            objCurrenTax.MinimumIncomeLevel = CurLowerLimit.DecimalValue
                            objCurrenTax.MaximumIncomeLevel = CurUpperLimit.DecimalValue
                            objCurrenTax.SetAmount = CurFlatFee.DecimalValue
                            objCurrenTax.MarginalRate = CDec(DclRate.Text.TrimEnd(" %".ToCharArray))
                            objCurrenTax.PaidAccountNumber = aclPaidAccount.AccountNumber
                            objCurrenTax.OwingAccountNumber = aclOwingAccount.AccountNumber
                            CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule).IncomeTaxes.Add(objCurrenTax)
                        End If
                    End If
                    ' Every caller in this form passes True or uses the default. False would skip
                    ' View mode and the redraw and leave the fields as they are.
                    If BlnDrawTree Then
                        Mode = FormMode.View
                        DrawList()
                    End If
                    Controller.SaveCurrentEntity(False)
                Else
                    Exit Sub
                End If
            ElseIf Not trvTaxes.SelectedNode Is Nothing AndAlso TypeOf (trvTaxes.SelectedNode.Tag) Is IncomeTaxSchedule Then
                ' Blankness is tested on the trimmed name, but the untrimmed text is stored. The
                ' schedule object is changed in place and then passed to the collection's Update.
                If Not TxtScheduleName.Text.Trim.Length = 0 Then
                    objCurrentScheduleForName = CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.GetObjectById(objCurrenTaxSchedule.ID), IncomeTaxSchedule)
                    If Not objCurrentScheduleForName Is Nothing Then
                        objCurrenTaxSchedule.Name = TxtScheduleName.Text
                        objCurrenTaxSchedule.AllowanceAmount = TxtAllowanceAmount.DecimalValue
                        GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Update(objCurrenTaxSchedule)
                        If BlnDrawTree Then
                            Mode = FormMode.View
                            DrawList()
                        End If
                        Controller.SaveCurrentEntity(False)
                    End If
                Else
                    MessageBox.Show("Please enter a name for the income tax schedule", "Enter Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                ' A schedule is set but the selected node is neither a bracket nor a schedule, so
                ' the entity is simply saved.
                Controller.SaveCurrentEntity(False)
            End If
            ' Clearing the schedule means a following btnAddNew needs a fresh tree selection.
            objCurrenTaxSchedule = Nothing
        Else
            ' This is the only path that shows a success message.
            If BlnDrawTree Then
                Mode = FormMode.View
            End If
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Before moving, offers to save unsaved edits to the record that was loaded before. Then it
    ''' loads the new node. A bracket node fills both groups from the bracket and its parent
    ''' schedule and makes the schedule fields read-only. A schedule node fills the schedule fields
    ''' and clears and disables the bracket group.
    ''' </summary>
    Private Sub trvTaxes_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvTaxes.AfterSelect
        Dim Result As DialogResult
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Result = MessageBox.Show("The contents of this record has been changed." & Environment.NewLine & _
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Result = DialogResult.Yes Then
                    RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    SaveIncomeTax(True)
                    ' A save that fails its check keeps the edited record shown.
                    If Not FormState Is Nothing Then trvTaxes.SelectedNode = SelectedNode
                    AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf Result = DialogResult.No Then
                    FormState = Nothing
                ElseIf Result = DialogResult.Cancel Then
                    ' Cancel goes back to the previous node with the handler detached, so
                    ' reselecting it does not raise the prompt again.
                    If Not SelectedNode Is Nothing Then
                        RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                        trvTaxes.SelectedNode = SelectedNode
                        AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Both selection objects are reset first, so a node with an unrecognised Tag leaves them
        ' Nothing.
        objCurrenTax = Nothing
        objCurrenTaxSchedule = Nothing
        If Not trvTaxes.SelectedNode Is Nothing AndAlso Not trvTaxes.SelectedNode.Tag Is Nothing Then
            grpMain.Enabled = True
            If TypeOf (trvTaxes.SelectedNode.Tag) Is IncomeTax Then
                GrpIncomeTaxDetails.Enabled = True
                ' DirectCast on Parent.Tag relies on the tree shape that DrawList builds.
                ShowTaxSchedule(DirectCast(trvTaxes.SelectedNode.Parent.Tag, IncomeTaxSchedule))
                ShowTax(DirectCast(trvTaxes.SelectedNode.Tag, IncomeTax))
                objCurrenTax = DirectCast(trvTaxes.SelectedNode.Tag, IncomeTax)
                objCurrenTaxSchedule = DirectCast(trvTaxes.SelectedNode.Parent.Tag, IncomeTaxSchedule)
                MakeScheduleFieldReadOnly(True)

            ElseIf TypeOf (trvTaxes.SelectedNode.Tag) Is IncomeTaxSchedule Then
                ShowTaxSchedule(DirectCast(trvTaxes.SelectedNode.Tag, IncomeTaxSchedule))
                Utilities.ClearControls(GrpIncomeTaxDetails)
                GrpIncomeTaxDetails.Enabled = False
                objCurrenTaxSchedule = DirectCast(trvTaxes.SelectedNode.Tag, IncomeTaxSchedule)
                MakeScheduleFieldReadOnly(False)

            End If
            ' The snapshot is taken after every field has loaded, so loading itself is not seen as
            ' an edit.
            FormState = Utilities.ControlState(grpMain)
            SelectedNode = trvTaxes.SelectedNode
        Else
            ' With no node or no Tag, the fields are cleared and change tracking stops.
            Utilities.ClearControls(grpMain)
            grpMain.Enabled = False
            FormState = Nothing
            SelectedNode = Nothing
        End If

    End Sub

    ''' <summary>
    ''' The schedule name and allowance are editable only while a schedule node is selected or a new
    ''' schedule is being entered.
    ''' </summary>
    Private Sub MakeScheduleFieldReadOnly(ByVal ArgReadonly As Boolean)
        TxtScheduleName.ReadOnly = ArgReadonly
        TxtAllowanceAmount.ReadOnly = ArgReadonly
    End Sub

    Sub ShowTaxSchedule(ByVal ArgTaxSchedule As IncomeTaxSchedule)
        With ArgTaxSchedule
            TxtScheduleName.Text = .Name
            TxtAllowanceAmount.DecimalValue = .AllowanceAmount
        End With
    End Sub

    ''' <summary>
    ''' The rate is shown through MarginalRate.ToString with no format. Any trailing " %" entered
    ''' later is stripped again by SaveIncomeTax.
    ''' </summary>
    Sub ShowTax(ByVal argTax As IncomeTax)
        With argTax
            TxtShortName.Text = .Description
            DctTo.DateValue = .DateTo
            DctFrom.DateValue = .DateFrom
            CurLowerLimit.DecimalValue = .MinimumIncomeLevel
            ' Setting Checked raises CheckedChanged only when the value changes. That handler
            ' rewrites CurUpperLimit's text, which is set on the line after.
            ChkNoUpperLimit.Checked = .UpperLimit
            CurUpperLimit.DecimalValue = .MaximumIncomeLevel
            CurFlatFee.DecimalValue = .SetAmount
            DclRate.Text = .MarginalRate.ToString
            aclPaidAccount.AccountNumber = .PaidAccountNumber
            aclOwingAccount.AccountNumber = .OwingAccountNumber
        End With
    End Sub

    ''' <summary>
    ''' Attaches the help topic, builds the tree, and starts in View mode with the fields cleared
    ''' and disabled.
    ''' </summary>
    Private Sub FrmIncomeTax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "IncomeTaxes.htm")
        DrawList()
        Mode = FormMode.View
    End Sub

    ''' <summary>
    ''' Either way the upper limit text is reset to "$0.00"; only Enabled differs. This runs
    ''' whenever ShowTax changes the Checked value.
    ''' </summary>
    Private Sub ChkNoUpperLimit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNoUpperLimit.CheckedChanged
        If ChkNoUpperLimit.Checked Then
            CurUpperLimit.Text = "$0.00"
            CurUpperLimit.Enabled = False
        Else
            CurUpperLimit.Text = "$0.00"
            CurUpperLimit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' After the usual unsaved-change prompt, switches to schedule entry. It shows the schedule Add
    ''' and Cancel buttons, hides the bracket group, locks the tree and main buttons, clears grpMain
    ''' and takes a fresh snapshot.
    ''' </summary>
    Private Sub LnkNewSchedule_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkNewSchedule.LinkClicked
        Dim Result As DialogResult
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Result = MessageBox.Show("The contents of this record has been changed." & Environment.NewLine & _
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Result = DialogResult.Yes Then
                    RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    SaveIncomeTax(True)
                    AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_AfterSelect
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf Result = DialogResult.No Then
                    FormState = Nothing
                ElseIf Result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        LnkNewSchedule.Visible = False
        BtnAddSchedule.Visible = True
        BtnCancelSchedule.Visible = True
        MakeScheduleFieldReadOnly(False)
        grpMain.Enabled = True
        GrpIncomeTaxDetails.Visible = False
        GrpTree.Enabled = False
        GrpControls.Enabled = False
        Utilities.ClearControls(grpMain)
        FormState = Utilities.ControlState(grpMain)
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Reverses the schedule-entry layout. The switch to View mode then clears the fields and
    ''' deselects the tree.
    ''' </summary>
    Private Sub NormalScheduleScreen()
        LnkNewSchedule.Visible = True
        BtnAddSchedule.Visible = False
        BtnCancelSchedule.Visible = False
        grpMain.Enabled = False
        GrpTree.Enabled = True
        GrpControls.Enabled = True
        GrpIncomeTaxDetails.Visible = True
        Mode = FormMode.View
    End Sub

    ''' <summary>
    ''' Requires a non-blank name. The value returned by the collection's Add is cast and kept as
    ''' objCurrenTaxSchedule. The entity is saved before the screen returns to normal.
    ''' </summary>
    Private Sub BtnAddSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddSchedule.Click
        Dim objScheduleToAdd As IncomeTaxSchedule
        If Not TxtScheduleName.Text.Trim.Length = 0 Then
            Dim objNewSchule As New IncomeTaxSchedule(TxtScheduleName.Text, TxtAllowanceAmount.DecimalValue)
            objScheduleToAdd = CType(GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Add(objNewSchule), IncomeTaxSchedule)
            objCurrenTaxSchedule = objScheduleToAdd
            objCurrenTax = Nothing
            DrawList()
            Controller.SaveCurrentEntity(False)
            NormalScheduleScreen()
            FormState = Nothing
            SelectedNode = Nothing
        Else
            MessageBox.Show("Please enter a name for the income tax schedule", "Enter Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Discards the schedule entry and its snapshot.
    ''' </summary>
    Private Sub BtnCancelSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelSchedule.Click
        NormalScheduleScreen()
        FormState = Nothing
        SelectedNode = Nothing
    End Sub
End Class
