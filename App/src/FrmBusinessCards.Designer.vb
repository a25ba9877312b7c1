<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBusinessCards
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.trvCards = New System.Windows.Forms.TreeView
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdoIndividual = New System.Windows.Forms.RadioButton
        Me.rdoCompany = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCardName = New System.Windows.Forms.TextBox
        Me.pnlIndividual = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbTitle = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbGender = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtMiddleName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dctDOB = New DateControl
        Me.pnlCompany = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtContactPerson = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtReferenceOne = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtReferenceTwo = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkInvestor = New System.Windows.Forms.CheckBox
        Me.chkBroker = New System.Windows.Forms.CheckBox
        Me.chkAdvisor = New System.Windows.Forms.CheckBox
        Me.chkFundManager = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtStreet = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSuburb = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtPostcode = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtPhoneBH = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtPhoneAH = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtPhoneM = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtWeb = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.dlgOpenCard = New System.Windows.Forms.OpenFileDialog
        Me.dlgSaveCard = New System.Windows.Forms.SaveFileDialog
        Me.grpMain.SuspendLayout()
        Me.pnlIndividual.SuspendLayout()
        Me.pnlCompany.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvCards
        '
        Me.trvCards.HideSelection = False
        Me.trvCards.Location = New System.Drawing.Point(8, 8)
        Me.trvCards.Size = New System.Drawing.Size(200, 448)
        Me.trvCards.Name = "trvCards"
        Me.trvCards.TabIndex = 0
        '
        'btnAddNew
        '
        Me.btnAddNew.Location = New System.Drawing.Point(8, 464)
        Me.btnAddNew.Size = New System.Drawing.Size(96, 25)
        Me.btnAddNew.Text = "Add New"
        Me.btnAddNew.UseVisualStyleBackColor = True
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.TabIndex = 1
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(112, 464)
        Me.btnRemove.Size = New System.Drawing.Size(96, 25)
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.TabIndex = 2
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 464)
        Me.btnAdd.Size = New System.Drawing.Size(96, 25)
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(112, 464)
        Me.btnCancel.Size = New System.Drawing.Size(96, 25)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 4
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(216, 464)
        Me.btnImport.Size = New System.Drawing.Size(96, 25)
        Me.btnImport.Text = "Import vCard"
        Me.btnImport.UseVisualStyleBackColor = True
        Me.btnImport.Name = "btnImport"
        Me.btnImport.TabIndex = 5
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(320, 464)
        Me.btnExport.Size = New System.Drawing.Size(96, 25)
        Me.btnExport.Text = "Export vCard"
        Me.btnExport.UseVisualStyleBackColor = True
        Me.btnExport.Name = "btnExport"
        Me.btnExport.TabIndex = 6
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(600, 464)
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 7
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(688, 464)
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 8
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.Label1)
        Me.grpMain.Controls.Add(Me.rdoIndividual)
        Me.grpMain.Controls.Add(Me.rdoCompany)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Controls.Add(Me.txtCardName)
        Me.grpMain.Controls.Add(Me.pnlIndividual)
        Me.grpMain.Controls.Add(Me.pnlCompany)
        Me.grpMain.Controls.Add(Me.Label13)
        Me.grpMain.Controls.Add(Me.chkInvestor)
        Me.grpMain.Controls.Add(Me.chkBroker)
        Me.grpMain.Controls.Add(Me.chkAdvisor)
        Me.grpMain.Controls.Add(Me.chkFundManager)
        Me.grpMain.Controls.Add(Me.Label14)
        Me.grpMain.Controls.Add(Me.txtStreet)
        Me.grpMain.Controls.Add(Me.Label15)
        Me.grpMain.Controls.Add(Me.txtSuburb)
        Me.grpMain.Controls.Add(Me.Label16)
        Me.grpMain.Controls.Add(Me.txtState)
        Me.grpMain.Controls.Add(Me.Label17)
        Me.grpMain.Controls.Add(Me.txtPostcode)
        Me.grpMain.Controls.Add(Me.Label18)
        Me.grpMain.Controls.Add(Me.txtCountry)
        Me.grpMain.Controls.Add(Me.Label19)
        Me.grpMain.Controls.Add(Me.txtPhoneBH)
        Me.grpMain.Controls.Add(Me.Label20)
        Me.grpMain.Controls.Add(Me.txtPhoneAH)
        Me.grpMain.Controls.Add(Me.Label21)
        Me.grpMain.Controls.Add(Me.txtPhoneM)
        Me.grpMain.Controls.Add(Me.Label22)
        Me.grpMain.Controls.Add(Me.txtFax)
        Me.grpMain.Controls.Add(Me.Label23)
        Me.grpMain.Controls.Add(Me.txtEmail)
        Me.grpMain.Controls.Add(Me.Label24)
        Me.grpMain.Controls.Add(Me.txtWeb)
        Me.grpMain.Controls.Add(Me.Label25)
        Me.grpMain.Controls.Add(Me.txtNotes)
        Me.grpMain.Location = New System.Drawing.Point(216, 2)
        Me.grpMain.Size = New System.Drawing.Size(552, 454)
        Me.grpMain.TabStop = False
        Me.grpMain.Name = "grpMain"
        Me.grpMain.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "Card type:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'rdoIndividual
        '
        Me.rdoIndividual.Checked = True
        Me.rdoIndividual.Location = New System.Drawing.Point(136, 16)
        Me.rdoIndividual.Size = New System.Drawing.Size(90, 20)
        Me.rdoIndividual.Text = "Individual"
        Me.rdoIndividual.Name = "rdoIndividual"
        Me.rdoIndividual.TabIndex = 1
        '
        'rdoCompany
        '
        Me.rdoCompany.Location = New System.Drawing.Point(232, 16)
        Me.rdoCompany.Size = New System.Drawing.Size(90, 20)
        Me.rdoCompany.Text = "Company"
        Me.rdoCompany.Name = "rdoCompany"
        Me.rdoCompany.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 42)
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Text = "Card name:  *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        '
        'txtCardName
        '
        Me.txtCardName.Location = New System.Drawing.Point(136, 42)
        Me.txtCardName.Size = New System.Drawing.Size(400, 20)
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.TabIndex = 4
        '
        'pnlIndividual
        '
        Me.pnlIndividual.Controls.Add(Me.Label3)
        Me.pnlIndividual.Controls.Add(Me.cmbTitle)
        Me.pnlIndividual.Controls.Add(Me.Label4)
        Me.pnlIndividual.Controls.Add(Me.cmbGender)
        Me.pnlIndividual.Controls.Add(Me.Label5)
        Me.pnlIndividual.Controls.Add(Me.txtFirstName)
        Me.pnlIndividual.Controls.Add(Me.Label6)
        Me.pnlIndividual.Controls.Add(Me.txtMiddleName)
        Me.pnlIndividual.Controls.Add(Me.Label7)
        Me.pnlIndividual.Controls.Add(Me.txtSurname)
        Me.pnlIndividual.Controls.Add(Me.Label8)
        Me.pnlIndividual.Controls.Add(Me.dctDOB)
        Me.pnlIndividual.Location = New System.Drawing.Point(4, 66)
        Me.pnlIndividual.Size = New System.Drawing.Size(540, 78)
        Me.pnlIndividual.Name = "pnlIndividual"
        Me.pnlIndividual.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 2)
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.Text = "Title:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        '
        'cmbTitle
        '
        Me.cmbTitle.Location = New System.Drawing.Point(132, 2)
        Me.cmbTitle.Size = New System.Drawing.Size(80, 21)
        Me.cmbTitle.Name = "cmbTitle"
        Me.cmbTitle.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(276, 2)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Text = "Gender:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 2
        '
        'cmbGender
        '
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Location = New System.Drawing.Point(380, 2)
        Me.cmbGender.Size = New System.Drawing.Size(100, 21)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 27)
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        Me.Label5.Text = "First name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 4
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(132, 27)
        Me.txtFirstName.Size = New System.Drawing.Size(136, 20)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(276, 27)
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.Text = "Middle name:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 6
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Location = New System.Drawing.Point(380, 27)
        Me.txtMiddleName.Size = New System.Drawing.Size(152, 20)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 52)
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        Me.Label7.Text = "Surname:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 8
        '
        'txtSurname
        '
        Me.txtSurname.Location = New System.Drawing.Point(132, 52)
        Me.txtSurname.Size = New System.Drawing.Size(136, 20)
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(276, 52)
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.Text = "Date of birth:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 10
        '
        'dctDOB
        '
        Me.dctDOB.Location = New System.Drawing.Point(380, 50)
        Me.dctDOB.Size = New System.Drawing.Size(128, 24)
        Me.dctDOB.Name = "dctDOB"
        Me.dctDOB.TabIndex = 11
        '
        'pnlCompany
        '
        Me.pnlCompany.Controls.Add(Me.Label9)
        Me.pnlCompany.Controls.Add(Me.txtCompanyName)
        Me.pnlCompany.Controls.Add(Me.Label10)
        Me.pnlCompany.Controls.Add(Me.txtContactPerson)
        Me.pnlCompany.Controls.Add(Me.Label11)
        Me.pnlCompany.Controls.Add(Me.txtReferenceOne)
        Me.pnlCompany.Controls.Add(Me.Label12)
        Me.pnlCompany.Controls.Add(Me.txtReferenceTwo)
        Me.pnlCompany.Location = New System.Drawing.Point(4, 66)
        Me.pnlCompany.Size = New System.Drawing.Size(540, 78)
        Me.pnlCompany.Visible = False
        Me.pnlCompany.Name = "pnlCompany"
        Me.pnlCompany.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(4, 2)
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        Me.Label9.Text = "Company name:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 0
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(132, 2)
        Me.txtCompanyName.Size = New System.Drawing.Size(400, 20)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 27)
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        Me.Label10.Text = "Contact person:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 2
        '
        'txtContactPerson
        '
        Me.txtContactPerson.Location = New System.Drawing.Point(132, 27)
        Me.txtContactPerson.Size = New System.Drawing.Size(400, 20)
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 52)
        Me.Label11.Size = New System.Drawing.Size(120, 20)
        Me.Label11.Text = "Reference one:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 4
        '
        'txtReferenceOne
        '
        Me.txtReferenceOne.Location = New System.Drawing.Point(132, 52)
        Me.txtReferenceOne.Size = New System.Drawing.Size(136, 20)
        Me.txtReferenceOne.Name = "txtReferenceOne"
        Me.txtReferenceOne.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(276, 52)
        Me.Label12.Size = New System.Drawing.Size(100, 20)
        Me.Label12.Text = "Reference two:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 6
        '
        'txtReferenceTwo
        '
        Me.txtReferenceTwo.Location = New System.Drawing.Point(380, 52)
        Me.txtReferenceTwo.Size = New System.Drawing.Size(152, 20)
        Me.txtReferenceTwo.Name = "txtReferenceTwo"
        Me.txtReferenceTwo.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 148)
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        Me.Label13.Text = "Roles:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 7
        '
        'chkInvestor
        '
        Me.chkInvestor.Location = New System.Drawing.Point(136, 148)
        Me.chkInvestor.Size = New System.Drawing.Size(100, 20)
        Me.chkInvestor.Text = "Investor"
        Me.chkInvestor.Name = "chkInvestor"
        Me.chkInvestor.TabIndex = 8
        '
        'chkBroker
        '
        Me.chkBroker.Location = New System.Drawing.Point(236, 148)
        Me.chkBroker.Size = New System.Drawing.Size(100, 20)
        Me.chkBroker.Text = "Broker"
        Me.chkBroker.Name = "chkBroker"
        Me.chkBroker.TabIndex = 9
        '
        'chkAdvisor
        '
        Me.chkAdvisor.Location = New System.Drawing.Point(336, 148)
        Me.chkAdvisor.Size = New System.Drawing.Size(100, 20)
        Me.chkAdvisor.Text = "Advisor"
        Me.chkAdvisor.Name = "chkAdvisor"
        Me.chkAdvisor.TabIndex = 10
        '
        'chkFundManager
        '
        Me.chkFundManager.Location = New System.Drawing.Point(436, 148)
        Me.chkFundManager.Size = New System.Drawing.Size(100, 20)
        Me.chkFundManager.Text = "Fund Manager"
        Me.chkFundManager.Name = "chkFundManager"
        Me.chkFundManager.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 174)
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        Me.Label14.Text = "Street:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 12
        '
        'txtStreet
        '
        Me.txtStreet.Location = New System.Drawing.Point(136, 174)
        Me.txtStreet.Size = New System.Drawing.Size(400, 20)
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 199)
        Me.Label15.Size = New System.Drawing.Size(120, 20)
        Me.Label15.Text = "Suburb:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 14
        '
        'txtSuburb
        '
        Me.txtSuburb.Location = New System.Drawing.Point(136, 199)
        Me.txtSuburb.Size = New System.Drawing.Size(136, 20)
        Me.txtSuburb.Name = "txtSuburb"
        Me.txtSuburb.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(280, 199)
        Me.Label16.Size = New System.Drawing.Size(100, 20)
        Me.Label16.Text = "State:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 16
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(384, 199)
        Me.txtState.Size = New System.Drawing.Size(152, 20)
        Me.txtState.Name = "txtState"
        Me.txtState.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 224)
        Me.Label17.Size = New System.Drawing.Size(120, 20)
        Me.Label17.Text = "Postcode:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 18
        '
        'txtPostcode
        '
        Me.txtPostcode.Location = New System.Drawing.Point(136, 224)
        Me.txtPostcode.Size = New System.Drawing.Size(136, 20)
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(280, 224)
        Me.Label18.Size = New System.Drawing.Size(100, 20)
        Me.Label18.Text = "Country:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 20
        '
        'txtCountry
        '
        Me.txtCountry.Location = New System.Drawing.Point(384, 224)
        Me.txtCountry.Size = New System.Drawing.Size(152, 20)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.TabIndex = 21
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 254)
        Me.Label19.Size = New System.Drawing.Size(120, 20)
        Me.Label19.Text = "Phone (business):"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 22
        '
        'txtPhoneBH
        '
        Me.txtPhoneBH.Location = New System.Drawing.Point(136, 254)
        Me.txtPhoneBH.Size = New System.Drawing.Size(136, 20)
        Me.txtPhoneBH.Name = "txtPhoneBH"
        Me.txtPhoneBH.TabIndex = 23
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(280, 254)
        Me.Label20.Size = New System.Drawing.Size(100, 20)
        Me.Label20.Text = "Phone (home):"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 24
        '
        'txtPhoneAH
        '
        Me.txtPhoneAH.Location = New System.Drawing.Point(384, 254)
        Me.txtPhoneAH.Size = New System.Drawing.Size(152, 20)
        Me.txtPhoneAH.Name = "txtPhoneAH"
        Me.txtPhoneAH.TabIndex = 25
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 279)
        Me.Label21.Size = New System.Drawing.Size(120, 20)
        Me.Label21.Text = "Mobile:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 26
        '
        'txtPhoneM
        '
        Me.txtPhoneM.Location = New System.Drawing.Point(136, 279)
        Me.txtPhoneM.Size = New System.Drawing.Size(136, 20)
        Me.txtPhoneM.Name = "txtPhoneM"
        Me.txtPhoneM.TabIndex = 27
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(280, 279)
        Me.Label22.Size = New System.Drawing.Size(100, 20)
        Me.Label22.Text = "Fax:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 28
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(384, 279)
        Me.txtFax.Size = New System.Drawing.Size(152, 20)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.TabIndex = 29
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 304)
        Me.Label23.Size = New System.Drawing.Size(120, 20)
        Me.Label23.Text = "Email:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 30
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(136, 304)
        Me.txtEmail.Size = New System.Drawing.Size(400, 20)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.TabIndex = 31
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 329)
        Me.Label24.Size = New System.Drawing.Size(120, 20)
        Me.Label24.Text = "Web:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 32
        '
        'txtWeb
        '
        Me.txtWeb.Location = New System.Drawing.Point(136, 329)
        Me.txtWeb.Size = New System.Drawing.Size(400, 20)
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.TabIndex = 33
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 354)
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        Me.Label25.Text = "Notes:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 34
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(136, 354)
        Me.txtNotes.Size = New System.Drawing.Size(400, 88)
        Me.txtNotes.Multiline = True
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.TabIndex = 35
        '
        'dlgOpenCard
        '
        Me.dlgOpenCard.Filter = "vCard Files (*.vcf)|*.vcf"
        '
        'dlgSaveCard
        '
        Me.dlgSaveCard.DefaultExt = "vcf"
        Me.dlgSaveCard.Filter = "vCard Files (*.vcf)|*.vcf"
        '
        'FrmBusinessCards
        '
        Me.ClientSize = New System.Drawing.Size(776, 497)
        Me.Controls.Add(Me.trvCards)
        Me.Controls.Add(Me.btnAddNew)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.grpMain)
        Me.Name = "FrmBusinessCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Business Cards"
        Me.pnlCompany.ResumeLayout(False)
        Me.pnlCompany.PerformLayout()
        Me.pnlIndividual.ResumeLayout(False)
        Me.pnlIndividual.PerformLayout()
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trvCards As System.Windows.Forms.TreeView
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCompany As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCardName As System.Windows.Forms.TextBox
    Friend WithEvents pnlIndividual As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbGender As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dctDOB As DateControl
    Friend WithEvents pnlCompany As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtContactPerson As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceOne As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceTwo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkInvestor As System.Windows.Forms.CheckBox
    Friend WithEvents chkBroker As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvisor As System.Windows.Forms.CheckBox
    Friend WithEvents chkFundManager As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtStreet As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSuburb As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtPostcode As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneBH As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneAH As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneM As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtWeb As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents dlgOpenCard As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSaveCard As System.Windows.Forms.SaveFileDialog

End Class
