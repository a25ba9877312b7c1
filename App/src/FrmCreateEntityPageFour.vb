' Wizard page in the entity-creation sequence that collects the current financial period and
' builds the current entity's default account structure before the user moves on. Each time the
' page is activated, it shows, refreshes or locks a state picker, but only when the entity's
' culture is en-US or en-CA. The account-creation handler rebuilds reference tables, taxes,
' accounts, capital gain rules and rollover assignments for the global current entity. It then
' stores the chosen state in the form's Tag, which later activations read to keep the picker
' locked. Next validates the period dates, writes them to the entity and advances through the
' wizard controller only once accounts exist, so accounts must be created first.
Imports SetupUtilities
Imports Controller
Imports System.Globalization
Imports System.Threading
Imports System
Imports System.Threading.Thread
Imports System.IO

Public Class FrmCreateEntityPageFour
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Next, Back and Cancel all delegate to this controller, and it is only assigned through the
    ''' WizardController property, so it must be set before any of those buttons is clicked or the
    ''' calls fail on Nothing.
    ''' </summary>
    Private objWizardController As WizardController

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs every time the form becomes active, not just once, so everything here must tolerate
    ''' repeated execution.
    ''' </summary>
    Private Sub FrmCreateEntityPageFour_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SetToLocal(Me)

        Dim standardCultures As ArrayList
        Dim cultureToSelect As CultureDisplay
        Dim dirInfo As New DirectoryInfo(ManageInvestRegistry.FilesPath & "\")
        Dim arrCultureFiles As New ArrayList

        Dim rDir As DirectoryInfo
        Dim thisCulture As CultureInfo
        Dim thisNewCulture As CultureDisplay
        For Each rDir In dirInfo.GetDirectories
            arrCultureFiles.Add(rDir.Name)
        Next

        standardCultures = New ArrayList
        ' Create and LoadCultures
        For Each thisCulture In CultureInfo.GetCultures(System.Globalization.CultureTypes.SpecificCultures)
            thisNewCulture = New CultureDisplay(thisCulture)
            ' keep this culture if required files exist
            If arrCultureFiles.IndexOf(thisCulture.ToString) <> -1 Then
                standardCultures.Add(thisNewCulture)
                If thisCulture.Equals(System.Threading.Thread.CurrentThread.CurrentCulture) Then cultureToSelect = thisNewCulture
            End If
        Next

        If GlobalValues.CurrentEntity.CultureInfo.Name.Equals("en-US") OrElse GlobalValues.CurrentEntity.CultureInfo.Name.Equals("en-CA") Then
            ' Tag stays Nothing until accounts have been created successfully; until then the
            ' state list is editable and rebuilt with a placeholder at index 0.
            If Me.Tag Is Nothing Then
                Dim previousState As String = Nothing
                ' Index 0 is the placeholder, so only a real state is remembered across the
                ' rebuild.
                If Me.cmbUSStates.SelectedIndex > 0 Then previousState = Me.cmbUSStates.Text
                Me.cmbUSStates.Visible = True
                LblUSStates.Visible = True
                Me.cmbUSStates.Items.Clear()
                Me.cmbUSStates.Items.Add("-- Select --")
                Me.cmbUSStates.Items.AddRange(LoadAllUSStates(GlobalValues.CurrentEntity.CultureInfo).ToArray)
                Me.cmbUSStates.SelectedIndex = 0
                If previousState IsNot Nothing Then
                    ' FindStringExact returns -1 when the text is absent, and the > 0 test also
                    ' rejects the placeholder, so a state no longer in the list leaves the
                    ' placeholder selected.
                    Dim previousIndex As Integer = Me.cmbUSStates.FindStringExact(previousState)
                    If previousIndex > 0 Then Me.cmbUSStates.SelectedIndex = previousIndex
                End If
            Else
                ' After creation the state is fixed, because the taxes were built for it; the
                ' combo is shown disabled with the state saved in Tag.
                Me.cmbUSStates.Visible = True
                LblUSStates.Visible = True
                LblUSStates.Text = "Selected State: "
                cmbUSStates.Enabled = False
                Me.cmbUSStates.SelectedItem = Me.Tag.ToString
            End If
        Else
            ' Other cultures use the culture-wide tax defaults, so no state is asked for.
            Me.cmbUSStates.Visible = False
            LblUSStates.Visible = False
        End If

    End Sub

    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Checks run in order and stop at the first failure; Date.MinValue is taken to mean no
        ' date was entered.
        If dclFinPeriodStartDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter a start date for the current financial period", "No Start Date Entered", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return
        ElseIf dclFinPeriodEndDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter an end date for the current financial period", "No End Date Entered", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return
        ElseIf dclFinPeriodStartDate.DateValue > dclFinPeriodEndDate.DateValue Then
            MessageBox.Show("The financial period start date entered is after the end date." & vbCrLf & _
                            "This setting is not valid." & vbCrLf & vbCrLf & _
                            "Please change financial period start and/or end date values.", "Invalid Date Range", _
                            MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return
        ElseIf dclFinPeriodEndDate.DateValue < GlobalValues.CurrentEntity.DateFormed Then
            MessageBox.Show("The financial period end date is set to be before the formation date of " & _
                            GlobalValues.CurrentEntity.Name & " (" & GlobalValues.CurrentEntity.DateFormed.ToShortDateString & ")." & vbCrLf & vbCrLf & _
                            "Under these settings no transactions can be posted." & vbCrLf & vbCrLf & _
                            "Please change the end date of the financial period.", "Invalid End Date", _
                            MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return
        End If

        ' The period is written to the entity before the account check, so valid dates are kept
        ' even when the page refuses to advance.
        GlobalValues.CurrentEntity.StartOfPeriod = Me.dclFinPeriodStartDate.DateValue
        GlobalValues.CurrentEntity.EndOfPeriod = Me.dclFinPeriodEndDate.DateValue
        ' The collection is filled only by a successful run of the account-creation handler, which
        ' clears it first.
        If GlobalValues.CurrentEntity.AccountCollection.Items.Count < 1 Then
            MessageBox.Show("Please ensure that Accounts have been generated for this entity by clicking the Confirm button.", _
                            "Account List Empty.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Me.WizardController.Next(Me)
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub CmdCreateAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateAccounts.Click
        If GlobalValues.CurrentEntity.CultureInfo.Name.Equals("en-US") OrElse GlobalValues.CurrentEntity.CultureInfo.Name.Equals("en-CA") Then
            ' Index 0 is the placeholder added on activation, so this means no state was chosen.
            If cmbUSStates.SelectedIndex = 0 Then
                MessageBox.Show("Please select a State", "State not selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        End If


        ' Every button is disabled during the build so the user cannot leave or start a second run
        ' partway through; the state label doubles as a status line.
        LblUSStates.Text = "Creating account structure"
        Me.cmbUSStates.Visible = False
        btnCreateAccounts.Enabled = False
        btnCancel.Enabled = False
        btnBack.Enabled = False
        btnNext.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            prbAccount.Visible = True
            ' Clear any current accounts for this entity
            GlobalValues.CurrentEntity.AccountCollection.Items.Clear()
            ' Make Tables first
            MakeDefaultAccountReferenceTable(GlobalValues.CurrentEntity.CultureInfo)
            MakeDefaultAssetClasses(GlobalValues.CurrentEntity.CultureInfo)
            MakeDefaultPaymentReceiptTypes(GlobalValues.CurrentEntity.CultureInfo)
            If GlobalValues.CurrentEntity.CultureInfo.Name.Equals("en-US") OrElse GlobalValues.CurrentEntity.CultureInfo.Name.Equals("en-CA") Then
                ' The trimmed state text selects state-specific sales and income tax defaults,
                ' while other cultures get the culture-wide ones below.
                MakeDefaultUSTaxes(GlobalValues.CurrentEntity.CultureInfo, cmbUSStates.SelectedItem.ToString.Trim)
                MakeDefaultUSIncomeTaxes(GlobalValues.CurrentEntity.CultureInfo, cmbUSStates.SelectedItem.ToString.Trim)
            Else
                MakeDefaultTaxes(GlobalValues.CurrentEntity.CultureInfo)
                MakeDefaultIncomeTaxes(GlobalValues.CurrentEntity.CultureInfo)
            End If


            ' Make Default Accounts
            MakeDefaultAccounts(GlobalValues.CurrentEntity.CultureInfo, Me.prbAccount)
            ' The info label and progress bar are reset between stages because both account
            ' builders drive them.
            lblInfo.Text = ""
            prbAccount.Value = 0
            ' Make Default Classes based on Class Tab
            MakeDynamicAccounts(GlobalValues.CurrentEntity.CultureInfo, prbAccount, lblInfo)
            ' Make Capital Gain Rules
            MakeCapitalGainRules(GlobalValues.CurrentEntity.CultureInfo)

            ' Assign rollover accounts
            lblInfo.Text = "Assigning rollover numbers..."
            AssignRolloverAccounts(prbAccount, lblInfo)
            lblInfo.Text = "Completed.  Please click on [Next] to continue"
            Me.Cursor = Cursors.Arrow
            prbAccount.Visible = False
            If GlobalValues.CurrentEntity.CultureInfo.Name.Equals("en-US") OrElse GlobalValues.CurrentEntity.CultureInfo.Name.Equals("en-CA") Then
                ' Storing the state in Tag marks creation as done; the Activated handler reads it
                ' to show the state locked instead of rebuilding the list.
                Me.Tag = cmbUSStates.SelectedItem.ToString
                Me.cmbUSStates.Visible = True
                LblUSStates.Visible = True
                LblUSStates.Text = "Selected State: "
                cmbUSStates.Enabled = False
            Else
                LblUSStates.Visible = False
                Me.cmbUSStates.Visible = False
            End If

            btnNext.Enabled = True
            btnCancel.Enabled = True
            btnBack.Enabled = True
            ' Hiding the button prevents a second run, which would clear and rebuild all the
            ' accounts.
            btnCreateAccounts.Visible = False

        Catch ex As Exception
            ' On failure Confirm, Back and Cancel are re-enabled, so the user can retry or leave. Next
            ' stays disabled, and the retry first clears any accounts created before the error.
            MessageBox.Show(ex.ToString)
            btnCreateAccounts.Enabled = True
            btnCancel.Enabled = True
            btnBack.Enabled = True
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Load runs once per form instance, unlike Activated, so the help topic is attached only once.
    ''' </summary>
    Private Sub FrmCreateEntityPageFour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "CreatingaNewEntity.htm")
    End Sub
End Class
