''' <summary>
''' Welcome page of the setup wizard; it stores only the controller reference and hands all
''' navigation to it.
''' </summary>
Public Class FrmSimpleSetupInfo

    Private objWizardController As WizardController
    ''' <summary>
    ''' This property is used to give this child form a reference to the main form.
    ''' </summary>
    ''' <value>A WizardController pointer</value>
    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal value As WizardController)
            objWizardController = value
        End Set
    End Property


    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' WizardController must be set before the user can click Start; if it is still Nothing,
        ' this line throws a NullReferenceException.
        Me.WizardController.Next(Me)
    End Sub
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WizardController.Back(Me)
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub FrmSimpleSetupInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
