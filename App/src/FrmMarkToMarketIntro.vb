' Introduces a wizard: the Next and Cancel buttons pass this form to the WizardController assigned
' through the property, and that controller decides what follows. The controller must be set
' before either button is clicked. On load the form links to a help page, and each activation
' hides its control box.
Option Strict Off
Option Explicit On


Partial Public Class FrmMarkToMarketIntro
    Inherits System.Windows.Forms.Form

    Private ObjFrmMainMenu As System.Windows.Forms.Form

    Private objWizardController As WizardController

    'A link to a wizard that 'owns' this particular form
    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Passes Me so the controller knows which step is finishing.
        Me.WizardController.Next(Me)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    Private Sub FrmMarkToMarketIntro_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so the title-bar control box is hidden again whenever the form
        ' regains focus.
        Me.ControlBox = False
    End Sub

    Private Sub FrmMarkToMarketIntro_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "MarktoMarket.htm")
    End Sub
End Class
