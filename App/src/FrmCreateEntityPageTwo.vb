''' <summary>
''' Second wizard step, where the user picks investors for the current entity. Investors live in the
''' entity's business card collection as cards flagged IsInvestor, and the list box is rebuilt from
''' that collection. On each activation the page flags list items as investors, then redraws the
''' list and replaces the entity's exchange collection. For an individual entity with no investors,
''' the entity's own card is flagged first. Adding goes through a picker dialog, removing deletes
''' the card from the collection, and Next is refused while the list is empty; navigation is handed
''' to the WizardController, which must be set before any button is used.
''' </summary>
Public Class FrmCreateEntityPageTwo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing field for the WizardController property; it stays Nothing until a caller assigns it.
    ''' </summary>
    Dim objWizardController As WizardController

    Public Sub New()

        MyBase.New()

        InitializeComponent()
    End Sub 'New

    ''' <summary>
    ''' Load runs once before the first Activated, which is what fills the list.
    ''' </summary>
    Private Sub FrmCreateEntityPageTwo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "CreatingaNewEntity.htm")
        lblIndiv.Visible = False
        lblHeader.Text = "Step 2 - Please add Investors for " & CurrentEntity.Name & " (" & CurrentEntity.EntityType & ")"
        ToolTip1.SetToolTip(lblHeader, lblHeader.Text)
        lstInvestors.Items.Clear()
    End Sub

    Private Sub FrmCreateEntityPageTwo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        lblIndiv.Visible = False
        ' The type test ignores case and surrounding spaces and matches any type containing the
        ' word.
        If CurrentEntity.EntityType.Trim.ToUpper.Contains("INDIVIDUAL") Then
            ' Only when there are no investors yet: the entity's own card, found by its CardID,
            ' becomes the sole investor, and the label tells the user so.
            If CurrentEntity.BusinessCardCollection.InvestorsOnly.Count = 0 Then
                Dim card As BusinessCard
                card = CurrentEntity.BusinessCardCollection.GetCardByID(CurrentEntity.CardID)
                card.IsInvestor = True
                CurrentEntity.BusinessCardCollection.Update(card)
                lblIndiv.Visible = True
            End If
        End If
        ' Items must be flagged before the redraw, because DrawInvestorList clears the list and
        ' rebuilds it only from cards already flagged, so unflagged items would be dropped.
        UpdateInvestors()
        DrawInvestorList()
        ' Activated fires every time the form regains focus, so the exchange collection is
        ' replaced on each return to this page.
        CurrentEntity.ExchangeCollection = New ExchangeCollection
        Call SetupUtilities.MakeDefaultExchanges(CurrentEntity.CultureInfo)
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
        ' The check uses the visible list, which DrawInvestorList keeps in step with the
        ' collection's investors.
        If lstInvestors.Items.Count = 0 Then
            MessageBox.Show("The entity must have at least one Investor.  Please add at least one Investor.", "No Investors Added.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.WizardController.Next(Me)
        End If
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub lnkRemove_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemove.LinkClicked
        RemoveSelected()
    End Sub

    ''' <summary>
    ''' Each list entry is the object GetObjectById returns for an investor card's ID, so Remove
    ''' later receives that same object.
    ''' </summary>
    Private Sub DrawInvestorList()
        Dim card As BusinessCard
        lstInvestors.Items.Clear()
        For Each card In CurrentEntity.BusinessCardCollection.InvestorsOnly
            lstInvestors.Items.Add(CurrentEntity.BusinessCardCollection.GetObjectById(card.ID))
        Next
        lstInvestors.Refresh()
    End Sub

    Private Sub AddNew()
        Dim pickerform As New FrmBusinessCardPicker(lstInvestors)
        pickerform.ShowDialog()
        pickerform.Dispose()
        ' Flags every BusinessCard now in the list, including any the picker placed there; other
        ' item types are skipped.
        UpdateInvestors()
    End Sub

    Private Sub UpdateInvestors()
        Dim obj As Object
        For Each obj In lstInvestors.Items
            If TypeOf obj Is BusinessCard Then
                Dim card As BusinessCard
                card = CType(obj, BusinessCard)
                card.IsInvestor = True
                CurrentEntity.BusinessCardCollection.Update(card)
            End If
        Next
    End Sub

    Private Sub RemoveSelected()
        If lstInvestors.SelectedItem Is Nothing Then
            MessageBox.Show("Please select the investor you wish to Remove.", "No Selection Made.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' ans is True only for a Yes answer; No leaves the collection unchanged.
        Dim ans As Boolean = MessageBox.Show("Are you sure you wish to Remove " & lstInvestors.SelectedItem.ToString & " from the business card list?", "Remove " & lstInvestors.SelectedItem.ToString & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
        If ans Then
            CurrentEntity.BusinessCardCollection.Remove(lstInvestors.SelectedItem)
        End If
        ' The list is redrawn on both answers, so it always matches the collection.
        DrawInvestorList()
    End Sub

    ''' <summary>
    ''' With no selection the menu entry is disabled, so RemoveSelected's warning is reached only
    ''' through the link.
    ''' </summary>
    Private Sub ctxMenuList_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMenuList.Popup
        If lstInvestors.SelectedItem Is Nothing Then
            MenuItem2.Text = "Remove"
            MenuItem2.Enabled = False
        Else
            MenuItem2.Text = "Remove " & lstInvestors.SelectedItem.ToString
            MenuItem2.Enabled = True
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        RemoveSelected()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        AddNew()
    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        AddNew()
    End Sub

End Class
