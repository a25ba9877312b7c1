''' <summary>
''' Third page of the mark-to-market wizard, which splits an amount across the current entity's
''' investors by percentage. On load it takes the record, the optional reversal record and the
''' amount from the page-two form held by the wizard controller. It then stacks one
''' InvestorSplitLine per investor in the panel. Next turns each line into a
''' MarkToMarketInvestorLine on that shared record and advances only when the total reads 100.00.
''' Cancel and Back just hand the page to the controller.
''' </summary>
Public Class FrmMarkToMarketPageThree

    Private objWizardController As WizardController
    Private objReferenceForm As FrmMarkToMarketPageTwo
    Private decAmountToSplit As Decimal
    Private objMarkToMarketRecord As MarkToMarketRecord
    Private objMarkToMarketToReverse As MarkToMarketRecord

#Region " Properties "

    Public Property MarkToMarketToReverse() As MarkToMarketRecord
        Get
            Return objMarkToMarketToReverse
        End Get
        Set(ByVal Value As MarkToMarketRecord)
            objMarkToMarketToReverse = Value
        End Set
    End Property

    Public Property MarkToMarketRecord() As MarkToMarketRecord
        Get
            Return Me.objMarkToMarketRecord
        End Get
        Set(ByVal Value As MarkToMarketRecord)
            objMarkToMarketRecord = Value
        End Set
    End Property

    Public ReadOnly Property AmountToSplit() As Decimal
        Get
            Return decAmountToSplit
        End Get
    End Property

    Public Property WizardController() As WizardController
        Get
            Return Me.objWizardController
        End Get
        Set(ByVal Value As WizardController)
            Me.objWizardController = Value
        End Set
    End Property

#End Region


#Region " Event Procedures "

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Validate percentage is 100% - if not, makes no sense to split by a
        ' non-100% number!

        If decTotalPercentage.Text = "100.00" Then
            Dim objSplitLine As InvestorSplitLine
            ' The panel holds only the split lines added in Load, so each control can be typed as
            ' InvestorSplitLine.
            For Each objSplitLine In pnlInvestors.Controls
                Dim objMarkToMarketInvestorLine As New MarkToMarketInvestorLine
                If TypeOf objSplitLine.Tag Is BusinessCard Then
                    Dim objBC As BusinessCard = CType(objSplitLine.Tag, BusinessCard)
                    ' The investor stored is the object returned by looking up the Tag's ID in the
                    ' entity's collection.
                    objMarkToMarketInvestorLine.Investor = CType(GlobalValues.CurrentEntity _
                        .BusinessCardCollection.GetObjectById(objBC.ID), BusinessCard)
                End If
                objMarkToMarketInvestorLine.PercentageAllocated = CType(objSplitLine.decPercentage.Text, Decimal)
                ' For example, an amount of 1000.00 at 25.00 percent gives 1000.00 * 0.25 =
                ' 250.00.
                objMarkToMarketInvestorLine.Amount = Me.decAmountToSplit * _
                    (CType(objSplitLine.decPercentage.Text, Decimal) / 100)
                ' The line is appended to the record taken from page two, so later pages see the
                ' same InvestorLines.
                Me.objMarkToMarketRecord.InvestorLines.Add(objMarkToMarketInvestorLine)
            Next

            Me.WizardController.Next(Me)
        Else
            MessageBox.Show("Your total percentage of allocation must be 100%. Please " & _
                "re-allocate and try again.", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub FrmMarkToMarketPageThree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "MarktoMarket.htm")
        ' The controller's ReferenceForm must be the page-two form, or this cast throws.
        objReferenceForm = CType(Me.WizardController.ReferenceForm, FrmMarkToMarketPageTwo)
        Me.objMarkToMarketRecord = Me.objReferenceForm.MarkToMarketRecord

        ' A reversal record set earlier through the property is replaced only when page two has
        ' one.
        If Not objReferenceForm.MarkToMarketToReverse Is Nothing Then
            Me.objMarkToMarketToReverse = objReferenceForm.MarkToMarketToReverse
        End If

        decAmountToSplit = objReferenceForm.AmountToSplit

        ' Lines are stacked at x = 0, each below the last; with a height of 30 they sit at y = 0,
        ' 30 and 60.
        Dim intXPos As Integer = 0
        Dim intYPos As Integer = 0

        Dim objSplitLine As InvestorSplitLine
        Dim objInvestor As BusinessCard
        For Each objInvestor In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
            objSplitLine = New InvestorSplitLine
            objSplitLine.lblInvestor.Text = objInvestor.ToString
            objSplitLine.ReferenceForm = Me
            objSplitLine.Location = New Point(intXPos, intYPos)
            objSplitLine.Tag = objInvestor
            Me.pnlInvestors.Controls.Add(objSplitLine)
            intYPos += objSplitLine.Height
        Next

        ' A single investor is preset to 100.00 so Next passes without any editing.
        If Me.pnlInvestors.Controls.Count = 1 Then
            Dim objLine As InvestorSplitLine = CType(Me.pnlInvestors.Controls(0), InvestorSplitLine)
            objLine.decPercentage.Text = "100.00"
        End If
    End Sub

#End Region


End Class
