Public Class FrmSimpleSetupInvestors
    ' The WizControler Object from the Opening form
    Private objWizardController As WizardController
    ''' <summary>
    ''' Must be set before the form is shown, because the Next, Back and Cancel handlers call it
    ''' without a check.
    ''' </summary>
    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal value As WizardController)
            objWizardController = value
        End Set
    End Property


    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Trigger the Next Control of the WizardController
        Me.WizardController.Next(Me)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Trigger the Back Control of the WizardController
        Me.WizardController.Back(Me)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Trigger the Cancel Control of the WizardController
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub FrmSimpleSetupInvestors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intCount As Integer = 0
        ' Load all the existing investors
        For Each objCard As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
            ' Create a uclInvestorLine object
            Dim objInvestorLine As New uclInvestorLine(objCard)
            ' Each line is 26 pixels high, so this places it below the lines already added; the
            ' fourth line lands at y = 78.
            objInvestorLine.Location = New Point(0, pnlInvestors.Controls.Count * 26)
            ' Add the control to the panel
            pnlInvestors.Controls.Add(objInvestorLine)
            intCount = intCount + 1
        Next

        ' If less than 10 Investors exists then add some blank ones...
        Do Until intCount >= 10
            ' Create a new empty uclInvestorLine object
            Dim objInvestorLine As New uclInvestorLine
            ' Blank lines only top the total up to ten; with ten or more investors, none are
            ' added.
            objInvestorLine.Location = New Point(0, pnlInvestors.Controls.Count * 26)
            ' Add the control to the panel
            pnlInvestors.Controls.Add(objInvestorLine)
            intCount = intCount + 1
        Loop

    End Sub

    Private Sub lnkAddMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMore.LinkClicked
        ' Focusing the first line scrolls the panel back to the top, so the position below counts
        ' from the first row. Load always adds at least ten lines, so item 0 exists.
        pnlInvestors.Controls.Item(0).Focus()

        ' Create a new empty uclInvestorLine object
        Dim objInvestorLine As New uclInvestorLine
        objInvestorLine.Location = New Point(0, pnlInvestors.Controls.Count * 26)
        pnlInvestors.Controls.Add(objInvestorLine)
        ' Moving the focus to objInvestorLine
        objInvestorLine.Focus()

    End Sub

End Class
