<Serializable()> Public Class WizardController
    Private colPages As ArrayList
    Private objParent As Form
    Private objSelectEntity As Form
    Private objReferenceForm As Form
    Private objMainMenuForm As Form

    Public Event WizardCompleted()

    Sub New()
        colPages = New ArrayList
    End Sub

    ''' <summary>
    ''' Pages are late-bound, so every page must expose a settable WizardController member or this
    ''' loop fails at run time. Pages(0) must be a Form.
    ''' </summary>
    Public Sub Start()
        'Run through the pages as well and set wizard = Me
        For Each objPage As Object In Pages
            With objPage
                .WizardController = Me
            End With
        Next

        DirectCast(Pages(0), Form).Show()
    End Sub

    ''' <summary>
    ''' The previous page is found from the caller's position in Pages. The caller is hidden rather
    ''' than closed, so its entries survive moving back and forth.
    ''' </summary>
    Public Sub Back(ByVal argCallerForm As Form)
        argCallerForm.Hide()

        DirectCast(Pages(Pages.IndexOf(argCallerForm) - 1), Form).Show()
    End Sub

    Public Sub [Next](ByVal argCallerForm As Form)
        argCallerForm.Hide()

        If Pages.IndexOf(argCallerForm) <> Pages.Count - 1 Then
            ' The caller is recorded as ReferenceForm before the next page is shown, so that page
            ' can read it.
            ReferenceForm = argCallerForm
            DirectCast(Pages(Pages.IndexOf(argCallerForm) + 1), Form).Show()
        Else
            If MainMenuForm IsNot Nothing Then
                MainMenuForm.Show()
            End If
            ' On the last page the menu is replaced and every page is closed before
            ' WizardCompleted is raised.
            Parent.Menu = New ManageInvestMenu(Parent)
            CloseAllPages()
            RaiseEvent WizardCompleted()
        End If
    End Sub

    Private Sub CloseAllPages()
        For Each objPage As Form In Pages
            objPage.Close()
        Next
    End Sub

    ''' <summary>
    ''' Cancel never raises WizardCompleted. When SelectEntityForm is set, only the caller is
    ''' closed, the current entity is discarded and entity selection is shown again. Otherwise all
    ''' pages are closed.
    ''' </summary>
    Public Sub Cancel(ByVal argCallerForm As Form)
        If Me.SelectEntityForm IsNot Nothing Then
            If MessageBox.Show("Are you sure you want to Cancel the Setup?", "Cancel?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                argCallerForm.Close()
                GlobalValues.CurrentEntity = Nothing
                Me.SelectEntityForm.Show()
            End If
        Else
            If MessageBox.Show("Are you sure you want to Cancel the wizard?", "Cancel?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If MainMenuForm IsNot Nothing Then
                    MainMenuForm.Show()
                End If
                argCallerForm.Close()

                Parent.Menu = New ManageInvestMenu(Parent)
                CloseAllPages()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Main Menu Form
    ''' </summary>
    ''' <remarks>
    ''' This form will be shown when the wizard is finished.  
    ''' </remarks>
    Public Property MainMenuForm() As Form
        Get
            Return objMainMenuForm
        End Get
        Set(ByVal value As Form)
            objMainMenuForm = value
        End Set
    End Property

    ''' <summary>
    ''' The pages of the wizard!
    ''' </summary>
    Public Property Pages() As ArrayList
        Get
            Return colPages
        End Get
        Set(ByVal value As ArrayList)
            colPages = value
        End Set
    End Property

    ''' <summary>
    ''' The page of the wizard with this form name.
    ''' </summary>
    Public Function Page(ByVal argName As String) As Form
        For Each objPage As Form In colPages
            If objPage.Name = argName Then Return objPage
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The parent form.  The pages of the wizard are opened inside it.
    ''' </summary>
    Public Property Parent() As Form
        Get
            Return objParent
        End Get
        Set(ByVal value As Form)
            objParent = value
            ' Only pages already in Pages get this MdiParent, so fill Pages before setting Parent.
            For Each objPage As Form In Pages
                objPage.MdiParent = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' The form of the previous page ie. Select Entity
    ''' </summary>
    ''' <remarks>This will be used by the Cancel function of the wizard</remarks>
    Public Property SelectEntityForm() As Form
        Get
            Return objSelectEntity
        End Get
        Set(ByVal value As Form)
            objSelectEntity = value
        End Set
    End Property

    Public Property ReferenceForm() As Form
        Get
            Return objReferenceForm
        End Get
        Set(ByVal value As Form)
            objReferenceForm = value
        End Set
    End Property
End Class
