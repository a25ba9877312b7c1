''' <summary>
''' Serves as the opening step of the entity-creation wizard: loading it attaches the help topic and
''' replaces the global current entity with a fresh Entity, and its Next, Back and Cancel buttons
''' each pass this form to the assigned WizardController.
''' </summary>
Public Class FrmCreateEntityIntro
    Private objWizardController As WizardController

    Private Sub FrmCreateEntityIntro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "CreatingaNewEntity.htm")

        'blank the current entity (if there were one there).
        GlobalValues.CurrentEntity = New Entity
    End Sub

    ''' <summary>
    ''' Set this before any button is clicked, because each click handler calls through it.
    ''' </summary>
    Public Property WizardController() As WizardController
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
        Get
            Return objWizardController
        End Get
    End Property

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.WizardController.Next(Me)
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub
End Class
