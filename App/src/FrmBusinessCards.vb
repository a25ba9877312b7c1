''' <summary>
''' System Setup > Business Cards: adds, edits and removes the entity's business cards (investors,
''' brokers, advisers, fund managers, banks...), individuals and companies alike, and imports or
''' exports a card as a vCard. Same working as the other setup screens: Add New fills a blank card,
''' Add stores it; selecting a card shows it for editing and Save stores the changes.
''' </summary>
Public Class FrmBusinessCards

    Private enuMode As FormMode
    Private objCurrentCard As BusinessCard

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub FrmBusinessCards_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbTitle.Items.Clear()
        cmbTitle.Items.AddRange(New String() {"Mr", "Mrs", "Ms", "Miss", "Dr"})
        cmbGender.Items.Clear()
        cmbGender.Items.AddRange([Enum].GetNames(GetType(Gender)))

        DrawTree()
        Mode = FormMode.View
    End Sub

    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            Select Case Value
                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnRemove.Visible = False
                    btnSave.Visible = False
                    btnExit.Visible = False
                    btnExport.Visible = False
                    btnImport.Visible = True
                    trvCards.Enabled = False

                    ClearControls(grpMain)
                    ' Only a new card can choose whether it is an individual or a company.
                    rdoIndividual.Enabled = True
                    rdoCompany.Enabled = True
                    rdoIndividual.Checked = True
                    grpMain.Enabled = True

                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnRemove.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnExport.Visible = True
                    btnImport.Visible = False
                    trvCards.Enabled = True

                    ClearControls(grpMain)
                    ' The panel stays disabled in View until a card is selected in the tree.
                    grpMain.Enabled = False
            End Select
            enuMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Individuals and companies are listed under their own nodes, by card name. Card nodes carry
    ''' the card in Tag; the two group nodes carry nothing.
    ''' </summary>
    Private Sub DrawTree()
        trvCards.Nodes.Clear()
        Dim indNode As New TreeNode("Individuals")
        Dim coyNode As New TreeNode("Companies")
        Dim arCards As New ArrayList(GlobalValues.CurrentEntity.BusinessCardCollection.Items)
        arCards.Sort(New BusinessCardComparer)
        For Each bcs As BusinessCard In arCards
            Dim tnode As New TreeNode(bcs.CardName)
            tnode.Tag = bcs
            If TypeOf bcs Is Individual Then
                indNode.Nodes.Add(tnode)
            Else
                coyNode.Nodes.Add(tnode)
            End If
        Next
        trvCards.Nodes.Add(indNode)
        trvCards.Nodes.Add(coyNode)
        trvCards.ExpandAll()
    End Sub

    Private Sub rdoIndividual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoIndividual.CheckedChanged, rdoCompany.CheckedChanged
        pnlIndividual.Visible = rdoIndividual.Checked
        pnlCompany.Visible = Not rdoIndividual.Checked
    End Sub

    Private Sub ShowCard(ByVal argCard As BusinessCard)
        With argCard
            rdoIndividual.Checked = TypeOf argCard Is Individual
            rdoCompany.Checked = Not rdoIndividual.Checked
            txtCardName.Text = .CardName
            chkInvestor.Checked = .IsInvestor
            chkBroker.Checked = .IsBroker
            chkAdvisor.Checked = .IsAdvisor
            chkFundManager.Checked = .IsFundManager
            If .Address IsNot Nothing Then
                txtStreet.Text = .Address.Street
                txtSuburb.Text = .Address.Suburb
                txtState.Text = .Address.State
                txtPostcode.Text = .Address.Postcode
                txtCountry.Text = .Address.Country
            End If
            txtPhoneBH.Text = .PhoneBH
            txtPhoneAH.Text = .PhoneAH
            txtPhoneM.Text = .PhoneM
            txtFax.Text = .Fax
            txtEmail.Text = .Email
            txtWeb.Text = .Web
            txtNotes.Text = .Notes
        End With
        If TypeOf argCard Is Individual Then
            With CType(argCard, Individual)
                cmbTitle.Text = .Title
                cmbGender.SelectedItem = .Gender.ToString
                txtFirstName.Text = .Firstname
                txtMiddleName.Text = .MiddleName
                txtSurname.Text = .Surname
                dctDOB.DateValue = .DOB
            End With
        Else
            With CType(argCard, Company)
                txtCompanyName.Text = .CompanyName
                txtContactPerson.Text = .ContactPerson
                txtReferenceOne.Text = .ReferenceOne
                txtReferenceTwo.Text = .ReferenceTwo
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies the screen into the card. The card must be of the type the radio buttons show.
    ''' </summary>
    Private Sub FillCard(ByVal argCard As BusinessCard)
        With argCard
            .CardName = txtCardName.Text.Trim
            .IsInvestor = chkInvestor.Checked
            .IsBroker = chkBroker.Checked
            .IsAdvisor = chkAdvisor.Checked
            .IsFundManager = chkFundManager.Checked
            .Address = New Address(txtStreet.Text.Trim, txtSuburb.Text.Trim, txtState.Text.Trim, txtCountry.Text.Trim, txtPostcode.Text.Trim)
            .PhoneBH = txtPhoneBH.Text.Trim
            .PhoneAH = txtPhoneAH.Text.Trim
            .PhoneM = txtPhoneM.Text.Trim
            .Fax = txtFax.Text.Trim
            .Email = txtEmail.Text.Trim
            .Web = txtWeb.Text.Trim
            .Notes = txtNotes.Text
        End With
        If TypeOf argCard Is Individual Then
            With CType(argCard, Individual)
                .Title = cmbTitle.Text.Trim
                If cmbGender.SelectedItem IsNot Nothing Then .Gender = CType([Enum].Parse(GetType(Gender), CStr(cmbGender.SelectedItem)), Gender)
                .Firstname = txtFirstName.Text.Trim
                .MiddleName = txtMiddleName.Text.Trim
                .Surname = txtSurname.Text.Trim
                .DOB = dctDOB.DateValue
            End With
        Else
            With CType(argCard, Company)
                .CompanyName = txtCompanyName.Text.Trim
                .ContactPerson = txtContactPerson.Text.Trim
                .ReferenceOne = txtReferenceOne.Text.Trim
                .ReferenceTwo = txtReferenceTwo.Text.Trim
            End With
        End If
    End Sub

    ''' <summary>
    ''' A card needs a name that no other card has (names compare trimmed and ignoring case).
    ''' argOwnName is the card's present name when it is edited, so keeping it is not a duplicate.
    ''' </summary>
    Private Function ValidateInput(ByVal argOwnName As String) As Boolean
        If txtCardName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a Card Name.", "No Card Name Entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCardName.Focus()
            Return False
        End If
        If (argOwnName Is Nothing OrElse Not argOwnName.Trim.ToUpper.Equals(txtCardName.Text.Trim.ToUpper)) _
            AndAlso GlobalValues.CurrentEntity.BusinessCardCollection.WouldBeDuplicateName(txtCardName.Text) Then
            MessageBox.Show("There is already another business card with the name " & txtCardName.Text.Trim & "." & ControlChars.NewLine & ControlChars.NewLine & "Duplicates are not allowed.  Please change the Card Name.", "Duplicate.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCardName.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If Not FormState Is Nothing Then
            If Not FormState.Equals(ControlState(grpMain)) Then
                Dim drsResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.NewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If drsResult = DialogResult.Yes Then
                    RemoveHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                    SaveChanges()
                    AddHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf drsResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drsResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        If Not FormState Is Nothing Then
            If Not FormState.Equals(ControlState(grpMain)) Then
                Dim drsResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.NewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If drsResult = DialogResult.Yes Then
                    RemoveHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                    SaveChanges()
                    AddHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf drsResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drsResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Mode = FormMode.Add
        objCurrentCard = Nothing
        txtCardName.Focus()
        FormState = ControlState(grpMain)
        SelectedNode = Nothing
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Mode = FormMode.View
        objCurrentCard = Nothing
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateInput(Nothing) Then
            Dim objCard As BusinessCard
            If rdoIndividual.Checked Then
                objCard = New Individual
            Else
                objCard = New Company
            End If
            FillCard(objCard)
            ' The collection opens the investor accounts of a card that is an investor.
            GlobalValues.CurrentEntity.BusinessCardCollection.Add(objCard)
            Mode = FormMode.View
            DrawTree()
            objCurrentCard = Nothing
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The edits go into a new card of the same type and ID, which replaces the stored one: the
    ''' collection compares it with the stored card to open or unlink investor accounts when the
    ''' Investor role changes.
    ''' </summary>
    Private Sub SaveChanges()
        If Not (objCurrentCard Is Nothing OrElse grpMain.Enabled = False) Then
            If ValidateInput(objCurrentCard.CardName) Then
                Dim objEdited As BusinessCard
                If TypeOf objCurrentCard Is Individual Then
                    objEdited = New Individual
                Else
                    objEdited = New Company
                End If
                objEdited.Prefix = objCurrentCard.Prefix
                objEdited.IdNo = objCurrentCard.IdNo
                FillCard(objEdited)
                GlobalValues.CurrentEntity.BusinessCardCollection.Update(objEdited)
                DrawTree()
                Mode = FormMode.View
                Controller.SaveCurrentEntity(False)
            Else
                Exit Sub
            End If
        Else
            DrawTree()
            Mode = FormMode.View
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        objCurrentCard = Nothing
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
    End Sub

    Private Sub trvCards_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvCards.AfterSelect
        If Not FormState Is Nothing Then
            If Not FormState.Equals(ControlState(grpMain)) Then
                Dim drsResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.NewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If drsResult = DialogResult.Yes Then
                    RemoveHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                    SaveChanges()
                    If Not FormState Is Nothing Then
                        ' The save failed its check, so the card being edited stays selected.
                        If Not SelectedNode Is Nothing Then trvCards.SelectedNode = SelectedNode
                        AddHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                        Exit Sub
                    End If
                    ' The save rebuilt the tree, so the clicked card is selected again to be loaded below.
                    If e.Node.Tag IsNot Nothing Then trvCards.SelectedNode = Utilities.FindNodeByTag(trvCards.Nodes, e.Node.Tag)
                    AddHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                ElseIf drsResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drsResult = DialogResult.Cancel Then
                    If Not SelectedNode Is Nothing Then
                        RemoveHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                        trvCards.SelectedNode = SelectedNode
                        AddHandler trvCards.AfterSelect, AddressOf trvCards_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If

        objCurrentCard = Nothing
        If trvCards.SelectedNode IsNot Nothing AndAlso TypeOf trvCards.SelectedNode.Tag Is BusinessCard Then
            ClearControls(grpMain)
            grpMain.Enabled = True
            objCurrentCard = CType(trvCards.SelectedNode.Tag, BusinessCard)
            ShowCard(objCurrentCard)
            ' An existing card keeps its type.
            rdoIndividual.Enabled = False
            rdoCompany.Enabled = False
            FormState = ControlState(grpMain)
            SelectedNode = trvCards.SelectedNode
        Else
            ClearControls(grpMain)
            grpMain.Enabled = False
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If trvCards.SelectedNode Is Nothing OrElse Not TypeOf trvCards.SelectedNode.Tag Is BusinessCard Then
            MessageBox.Show("Please select which Business Card you would like to Remove, and try again.", "No Card Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim objCard As BusinessCard = CType(trvCards.SelectedNode.Tag, BusinessCard)
        If RemovalAllowed(objCard) Then
            If MessageBox.Show("Are you sure you wish to permanently remove " & objCard.CardName & "?", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                GlobalValues.CurrentEntity.BusinessCardCollection.Remove(objCard)
                DrawTree()
                Mode = FormMode.View
                ' Removal is saved to the entity file at once, with no separate Save needed.
                Controller.SaveCurrentEntity(False)
                objCurrentCard = Nothing
                FormState = Nothing
                SelectedNode = Nothing
            End If
        Else
            MessageBox.Show("The Business Card you have selected is the entity's own card, or is used by one or more Transactions or Accounts, and could not be Removed.", "Removal Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' A card may go only when it is not the entity's own card, no transaction names it and no
    ''' account (such as an investor's account) is linked to it.
    ''' </summary>
    Private Function RemovalAllowed(ByVal argCard As BusinessCard) As Boolean
        If argCard.ID.Equals(GlobalValues.CurrentEntity.CardID) Then Return False
        For Each tempTrans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            If argCard.ID.Equals(tempTrans.BusinessCardID) Then Return False
        Next
        For Each tempAccount As Account In GlobalValues.CurrentEntity.AccountCollection.Items
            If argCard.ID.Equals(tempAccount.CardID) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Fills the new card from a vCard file, as an individual or a company as chosen above; Add
    ''' then stores it.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        If dlgOpenCard.ShowDialog = DialogResult.OK Then
            Dim strType As String = "Individual"
            If rdoCompany.Checked Then strType = "Business"
            Dim objCard As BusinessCard = BusCardImportExport.Import(dlgOpenCard.FileName, strType)
            If objCard Is Nothing Then
                MessageBox.Show("The file could not be read as a business card.", "Import Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ShowCard(objCard)
            End If
        End If
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If trvCards.SelectedNode Is Nothing OrElse Not TypeOf trvCards.SelectedNode.Tag Is BusinessCard Then
            MessageBox.Show("Please select which Business Card you would like to Export, and try again.", "No Card Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim objCard As BusinessCard = CType(trvCards.SelectedNode.Tag, BusinessCard)
        dlgSaveCard.FileName = objCard.CardName
        If dlgSaveCard.ShowDialog = DialogResult.OK Then
            BusCardImportExport.Export(dlgSaveCard.FileName, objCard)
        End If
    End Sub

    Private NdSelectedNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' The last node accepted by the selection handler, restored when the user cancels a save
    ''' prompt.
    ''' </summary>
    Public Property SelectedNode() As System.Windows.Forms.TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As System.Windows.Forms.TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    Private StrFormState As String
    ''' <summary>
    ''' A string snapshot of grpMain from ControlState; Nothing means no record is tracked and the
    ''' save prompt is skipped.
    ''' </summary>
    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

End Class
