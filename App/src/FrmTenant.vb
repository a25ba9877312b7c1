' Provides a dialog that creates or edits the tenant record of a physical asset. A constructor
' stores the target list box, the asset and any existing tenant. Load then fills the tax and
' rent-payable combos, wires the annual-rent recalculation and copies an existing tenant into the
' controls. Save validates, writes the controls into the tenant (creating one when none was
' given), converts the amount payable into a monthly rent and persists the entity. Only a newly
' created tenant is added to the list box before the form closes.
Option Explicit On 

Imports System.Windows.Forms

Public Class FrmTenant

    ''' <summary>
    ''' Nothing means the form is adding a new tenant; it stays Nothing until the constructor
    ''' receives one or Save creates one.
    ''' </summary>
    Public ReadOnly Property CurrentAssetTenant() As AssetTenant
        Get
            Return objAssTenant
        End Get
    End Property

    Public Sub SetCurrentAssetTenant(ByRef Value As AssetTenant)
        objAssTenant = Value
    End Sub

    Public ReadOnly Property CurrentAsset() As PhysicalAsset
        Get
            Return _ObjCurrentPhysicalAsset
        End Get
    End Property

    Public Sub SetCurrentAsset(ByRef Value As PhysicalAsset)
        _ObjCurrentPhysicalAsset = Value
    End Sub

    ''' <summary>
    ''' Used only to stamp AssetID on save and to check the acquisition date in Validation; either
    ''' use is skipped when it is Nothing.
    ''' </summary>
    Private _ObjCurrentPhysicalAsset As PhysicalAsset

#Region " Local Variables "

    ' Non CSLA Variables
    Private objAssTenant As AssetTenant = Nothing ' Stores the AssetTenant to update
    ''' <summary>
    ''' Set only by the second constructor, so after the parameterless constructor it stays Nothing.
    ''' </summary>
    Private LBxTenants As ListBox = Nothing
#End Region

    ''' <summary>
    ''' Reads IncludesTax and RentPayable from CurrentAssetTenant but every other value from the
    ''' argument, so both should be the same object, as they are when Load calls it.
    ''' </summary>
    Public Sub LoadAssetTenant(ByRef ArgsAssTenant As AssetTenant)
        bclTenant.Card = ArgsAssTenant.Card
        If CurrentAssetTenant.IncludesTax Then

            ' Retrieve it from the Current tax collection, so that we don't get dead objects
            ' from obj props
            cboIncludesTax.SelectedItem = CType(CurrentEntity.ConsumptionTaxCollection.GetObjectById(ArgsAssTenant.TaxID), ConsumptionTax)
        Else
            ' Must match the placeholder string that Load adds as the first tax item.
            cboIncludesTax.SelectedItem = "-- None --"
        End If

        cbxAnnualRent.DecimalValue = ArgsAssTenant.AnnualRent
        txtTenancyAgreementTerms.Text = ArgsAssTenant.Terms
        dclRentStartDate.DateValue = ArgsAssTenant.RentStartDate
        dclRentReviewDate.DateValue = ArgsAssTenant.RentReviewDate

        ' Handle the old-new discrepancy in the way we store Rent Payable
        ' Fields
        Select Case CurrentAssetTenant.RentPayable
            Case AssetRentPayable.Weekly
                ' Reverses the conversion done on save, for example a monthly rent of 434.5 gives
                ' 434.5 / 52.14 * 12 = 100 per week.
                cbxAmountPayable.DecimalValue = CDec(ArgsAssTenant.MonthlyRent / 52.14 * 12)
                cboRentPayable.SelectedItem = "Weekly"
            Case AssetRentPayable.Fortnightly
                cboRentPayable.SelectedItem = "Fortnightly"
                ' A monthly rent of 217.25 gives 217.25 / 26.07 * 12 = 100 per fortnight.
                cbxAmountPayable.DecimalValue = CDec(ArgsAssTenant.MonthlyRent / 26.07 * 12)
            Case AssetRentPayable.Monthly
                cboRentPayable.SelectedItem = "Monthly"
                ' Dividing by 12 and multiplying by 12 leaves the monthly figure unchanged.
                cbxAmountPayable.DecimalValue = ArgsAssTenant.MonthlyRent / 12 * 12
            Case AssetRentPayable.Quarterly
                cboRentPayable.SelectedItem = "Quarterly"
                ' A monthly rent of 100 gives 100 / 4 * 12 = 300 per quarter.
                cbxAmountPayable.DecimalValue = ArgsAssTenant.MonthlyRent / 4 * 12
        End Select

        atcAttachments.SetLinkedObject(ArgsAssTenant)

    End Sub

#Region " Constructors "

    Public Sub New()

        ' Initialise self
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The list box is kept so Save can append a newly created tenant; when ArgsAssetTenant is
    ''' omitted the form starts in add mode.
    ''' </summary>
    Public Sub New(ByRef ArgsListBox As ListBox, ByRef ArgsCurrentAss As PhysicalAsset, Optional ByVal ArgsAssetTenant As AssetTenant = Nothing)
        ' Initialise self
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Initialise parameters
        LBxTenants = ArgsListBox


        ' Initialise local variables
        If Not ArgsAssetTenant Is Nothing Then Me.SetCurrentAssetTenant(ArgsAssetTenant)

        ' Store Current Asset data
        Me.SetCurrentAsset(ArgsCurrentAss)

    End Sub

#End Region

#Region " Methods "

#Region " Form Event Handlers "

    Private Sub FrmTenant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "AssetTenant.htm")

        ' Initialise Tax collection
        cboIncludesTax.Items.Clear()
        ' Index 0 is a plain string placeholder and the rest are tax objects, so Save tells "no
        ' tax" apart by type rather than by index.
        cboIncludesTax.Items.Add("-- None --")
        For Each tx As ConsumptionTax In CurrentEntity.ConsumptionTaxCollection.Items
            cboIncludesTax.Items.Add(tx)
        Next

        cboIncludesTax.SelectedIndex = 0

        ' Set up Calculate Handler

        ' The Celculation of Monthly Rent and Annual Rent should ocur regardless of what was set, since Rent Start Date, Amount Payable, Type and
        ' Tax are all compulsary fields and at least the Rent Start Date determines how old the monthly rent is.
        AddHandler cbxAmountPayable.TextChanged, AddressOf Calculate_CurbxAnnualRent
        AddHandler cboRentPayable.SelectedIndexChanged, AddressOf Calculate_CurbxAnnualRent

        ' The items are added after the handlers are attached, so selecting index 0 already runs
        ' the annual-rent calculation. Setting the amount and frequency in LoadAssetTenant also
        ' recalculates it, overwriting the stored AnnualRent shown earlier.
        cboRentPayable.Items.Clear()
        cboRentPayable.Items.Add("Weekly")
        cboRentPayable.Items.Add("Fortnightly")
        cboRentPayable.Items.Add("Monthly")
        cboRentPayable.Items.Add("Quarterly")
        cboRentPayable.SelectedIndex = 0

        ' Runs after both combos are filled, so the SelectedItem assignments in LoadAssetTenant
        ' can find matching items.
        If Not CurrentAssetTenant Is Nothing Then
            LoadAssetTenant(CurrentAssetTenant)
        End If

    End Sub

    ''' <summary>
    ''' Annual rent is the amount payable times the periods per year, for example a weekly 100 gives
    ''' 5214. A selection outside the four cases leaves the annual rent unchanged.
    ''' </summary>
    Private Sub Calculate_CurbxAnnualRent(ByVal sender As Object, ByVal e As EventArgs)
        Select Case CStr(cboRentPayable.SelectedItem).ToUpper
            Case "WEEKLY"
                cbxAnnualRent.DecimalValue = CDec(52.14 * cbxAmountPayable.DecimalValue)
            Case "FORTNIGHTLY"
                cbxAnnualRent.DecimalValue = CDec(26.07 * cbxAmountPayable.DecimalValue)
            Case "MONTHLY"
                cbxAnnualRent.DecimalValue = CDec(12 * cbxAmountPayable.DecimalValue)
            Case "QUARTERLY"
                cbxAnnualRent.DecimalValue = CDec(4 * cbxAmountPayable.DecimalValue)

        End Select

    End Sub


#Region " Button Handlers "

    Private Sub _btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order, and only the first failure is reported before False is returned.
    ''' Date.MinValue is treated as "not entered".
    ''' </summary>
    Public Function Validation() As Boolean

        ' Check if no Card is Selected
        If bclTenant.Card Is Nothing Then

            MessageBox.Show("Please Select a Business Card before saving the Tenant Information.", "Business Card Not Selected Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        ElseIf dclRentStartDate.DateValue = Date.MinValue OrElse dclRentReviewDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please Enter Rent Start Date and Rent Review Date.", "Date Not Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        ElseIf dclRentStartDate.DateValue >= dclRentReviewDate.DateValue Then
            MessageBox.Show("Rent Review Date may not be before Rent Start Date.", "Invalid Date Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        ElseIf Not CurrentAsset Is Nothing AndAlso CurrentAsset.AcquisitionDate <> Date.MinValue AndAlso CurrentAsset.AcquisitionDate > dclRentStartDate.DateValue Then
            MessageBox.Show("Rent Start Date may not be before Acquisition Date of the Asset.", "Invalid Date Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub _btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Check the Validation
        If Validation() Then

            ' Records whether the tenant is new, so it is added to the list box only once, after
            ' saving.
            Dim AddListBoxItem As Boolean = False
            ' Save the Data
            If CurrentAssetTenant Is Nothing Then
                Me.SetCurrentAssetTenant(New AssetTenant)
                AddListBoxItem = True
            End If

            CurrentAssetTenant.CardID = bclTenant.Card.ID

            ' The "-- None --" string is not a ConsumptionTax and only clears the flag, so any
            ' earlier TaxID is left as it was.
            If TypeOf (cboIncludesTax.SelectedItem) Is ConsumptionTax Then

                CurrentAssetTenant.IncludesTax = True
                CurrentAssetTenant.TaxID = CType(cboIncludesTax.SelectedItem, ConsumptionTax).ID
            Else
                CurrentAssetTenant.IncludesTax = False
            End If

            ' Takes the value computed by the recalculation handler rather than recomputing it
            ' here.
            CurrentAssetTenant.AnnualRent = cbxAnnualRent.DecimalValue

            If Not CurrentAsset Is Nothing Then CurrentAssetTenant.AssetID = CurrentAsset.ID

            CurrentAssetTenant.Terms = txtTenancyAgreementTerms.Text
            CurrentAssetTenant.RentStartDate = dclRentStartDate.DateValue
            CurrentAssetTenant.RentReviewDate = dclRentReviewDate.DateValue

            ' Monthly rent is the yearly total divided by 12, for example a weekly 100 gives 52.14
            ' * 100 / 12 = 434.5, the value LoadAssetTenant converts back.
            Select Case CStr(cboRentPayable.SelectedItem).ToUpper
                Case "WEEKLY"
                    CurrentAssetTenant.RentPayable = AssetRentPayable.Weekly
                    CurrentAssetTenant.MonthlyRent = CDec(52.14 * cbxAmountPayable.DecimalValue / 12)
                Case "FORTNIGHTLY"
                    CurrentAssetTenant.RentPayable = AssetRentPayable.Fortnightly
                    CurrentAssetTenant.MonthlyRent = CDec(26.07 * cbxAmountPayable.DecimalValue / 12)
                Case "MONTHLY"
                    CurrentAssetTenant.RentPayable = AssetRentPayable.Monthly
                    CurrentAssetTenant.MonthlyRent = 12 * cbxAmountPayable.DecimalValue / 12
                Case "QUARTERLY"
                    CurrentAssetTenant.RentPayable = AssetRentPayable.Quarterly
                    CurrentAssetTenant.MonthlyRent = CDec(4 * cbxAmountPayable.DecimalValue / 12)
            End Select

            ' Clearing first means attachments removed in the control do not remain on the tenant
            ' after it is rebuilt.
            CurrentAssetTenant.Attachments.Clear()
            atcAttachments.AttachItems(CurrentAssetTenant)

            ' Persists before the confirmation box, so the data is saved even though the list box
            ' update waits for OK.
            SaveCurrentEntity(False)

            Dim ans As DialogResult = MessageBox.Show("Tenant Information was Saved.", "Manage Invest", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The box offers only an OK button; after it the new tenant is appended to the
            ' caller's list and the form closes.
            If ans = DialogResult.OK Then
                ' User clicked on OK
                ' add Tenant to listbox
                If AddListBoxItem Then LBxTenants.Items.Add(CurrentAssetTenant)
                Me.Close()
            End If
        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' An Individual fills all three name boxes. Only the exact Company type puts its name in the
    ''' first box and clears the other two. Nothing or any other card type clears all three boxes
    ''' and unsets the card, so Validation will then reject a save.
    ''' </summary>
    Private Sub _BusinessCardLineTenant_CardChanged(ByVal argCard As BusinessCard) Handles bclTenant.CardChanged
        ' Handle Change of Tenant Card
        If Not argCard Is Nothing AndAlso TypeOf argCard Is Individual Then
            Dim ind As Individual = CType(argCard, Individual)
            txtFirstName.Text = ind.Firstname
            txtMiddleName.Text = ind.MiddleName
            txtSurname.Text = ind.Surname
            bclTenant.Card = argCard
        ElseIf Not argCard Is Nothing AndAlso argCard.GetType Is GetType(Company) Then
            Dim cmp As Company = CType(argCard, Company)
            txtFirstName.Text = cmp.CompanyName
            txtMiddleName.Text = ""
            txtSurname.Text = ""
            bclTenant.Card = argCard
        Else
            txtFirstName.Text = ""
            txtMiddleName.Text = ""
            txtSurname.Text = ""
            bclTenant.Card = Nothing
        End If
    End Sub

#End Region

End Class
