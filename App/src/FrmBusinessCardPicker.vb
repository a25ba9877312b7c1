Public Class FrmBusinessCardPicker

    'Class for selecting business cards for external classes to use
    Private objReferencedControl As Control

    Public Event Cancel(ByRef Argsform As System.Windows.Forms.Form)
    Public Event selectionComplete(ByRef Argsform As System.Windows.Forms.Form)
    Sub New()
        MyBase.New()
        'the form is being called without a referenced Object.
        'we need to instanciate anyway.

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'The contructor takes in a control that we should place the data into
    Sub New(ByRef argControl As System.Windows.Forms.Control)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetReferencedControl(argControl)
    End Sub

    ''' <summary>
    ''' Activated also fires on first show, so the tree is built here and again straight after.
    ''' </summary>
    Private Sub FrmBusinessCardPicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Welcome.htm")
        DrawTree()
    End Sub

    ''' <summary>
    ''' Rebuilding on each activation picks up cards added through the Add New screen once the user
    ''' comes back to this form.
    ''' </summary>
    Private Sub FrmBusinessCardPicker_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        DrawTree()
    End Sub
    Public Sub SetReferencedControl(ByRef argControl As System.Windows.Forms.Control)
        objReferencedControl = argControl
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Only used for a modal dialog.
        Me.DialogResult = DialogResult.Cancel
        ' Setting DialogResult closes the form only when it was shown with ShowDialog.
        RaiseEvent Cancel(Me)
    End Sub

    Private Sub cmdUseSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseSelected.Click
        'Call another cmd to remove coupling from the button.
        Me.DialogResult = DialogResult.None
        UseSelected()
        ' This is raised only when UseSelected placed a card, which it marks by setting OK.
        If Me.DialogResult = DialogResult.OK Then RaiseEvent selectionComplete(Me)
    End Sub
    ''' <summary>
    ''' The two category nodes carry no Tag, and every card node does. The selection checks rely on
    ''' this to tell the headers apart from cards.
    ''' </summary>
    Private Sub DrawTree()
        'Will create categories for individuals and corporates.
        trvCards.Nodes.Clear()
        Dim indNode As New TreeNode("Individuals")
        Dim coyNode As New TreeNode("Companies")
        ' Every card that is not an Individual is filed under Companies.
        For Each bcs As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.Items
            If TypeOf bcs Is Individual Then
                Dim tnode As New TreeNode(bcs.CardName)
                tnode.Tag = bcs
                indNode.Nodes.Add(tnode)
            Else
                Dim tnode As New TreeNode(bcs.CardName)
                tnode.Tag = bcs
                coyNode.Nodes.Add(tnode)
            End If
        Next
        trvCards.Nodes.Add(indNode)
        trvCards.Nodes.Add(coyNode)
        'load the card list into the treeview.
    End Sub
    ''' <summary>
    ''' DialogResult is set to OK only after a card has been placed. A duplicate or a missing
    ''' selection leaves the dialog open.
    ''' </summary>
    Private Sub UseSelected()
        'Set the needed control to the selected object.
        If objReferencedControl Is Nothing Then
            MessageBox.Show("This Business Card Selector does not link to any screen.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf trvCards.SelectedNode Is Nothing OrElse trvCards.SelectedNode.Tag Is Nothing Then
            MessageBox.Show("Please select a Business Card.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'We set the object according to the type of object passed in.
            'ListBoxes
            If TypeOf objReferencedControl Is ListBox Then
                'If we have a listbox, simply add the value to the collection.
                If CType(objReferencedControl, ListBox).Items.Contains(trvCards.SelectedNode.Tag) Then
                    'we have a duplicate value.
                    If MessageBox.Show("The list already contains " & DirectCast(trvCards.SelectedNode.Tag, BusinessCard).CardName, "Duplicate.", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then Exit Sub
                Else
                    ' Contains matches on the BusinessCard object itself, so two card objects with
                    ' the same name can both be added.
                    CType(objReferencedControl, ListBox).Items.Add(trvCards.SelectedNode.Tag)
                End If
            End If
            'TextBoxes
            If TypeOf objReferencedControl Is TextBox Then
                ' The card is stored on the TextBox's parent as well as on the TextBox, so the
                ' parent's Tag is overwritten.
                DirectCast(objReferencedControl, TextBox).Parent.Tag = DirectCast(trvCards.SelectedNode.Tag, BusinessCard)
                DirectCast(objReferencedControl, TextBox).Tag = DirectCast(trvCards.SelectedNode.Tag, BusinessCard)
                DirectCast(objReferencedControl, TextBox).Text = DirectCast(trvCards.SelectedNode.Tag, BusinessCard).CardName
            End If

            'We want the form to close down if not in polling option.
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub ctxMenuForTreeView_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuForTreeView.Popup
        'We have a popup function to add the name of the card to the context menu.
        If trvCards.SelectedNode Is Nothing OrElse trvCards.SelectedNode.Tag Is Nothing Then
            MenuItem2.Text = "Select"
            MenuItem2.Enabled = False
        Else
            Dim strCardName As String = DirectCast(trvCards.SelectedNode.Tag, BusinessCard).CardName
            MenuItem2.Text = "Select " & strCardName
            MenuItem2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Use Selected button, this does not raise selectionComplete.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        UseSelected()
    End Sub

    Private Sub trvCards_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvCards.DoubleClick
        If Not trvCards.SelectedNode Is Nothing AndAlso Not trvCards.SelectedNode.Tag Is Nothing Then
            UseSelected()
        End If
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        ' The new card form opens without blocking, under the same MDI parent as this picker.
        Dim frmBusiness As New FrmBusinessCards
        frmBusiness.MdiParent = Me.MdiParent
        frmBusiness.Show()
    End Sub
End Class
