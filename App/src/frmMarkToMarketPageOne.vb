''' <summary>
''' Serves as the first page of a mark-to-market wizard. It collects a start and end date, checks
''' them against today and the current entity's financial period, and searches the entity's existing
''' mark-to-market records for one the new period overlaps. If a fully contained, unreversed record
''' is found, the user can agree to reverse it, which sets Reverse and MarkToMarketToReverse before
''' advancing; a partial overlap only reports the date to start after. Cancel, Back and Next all
''' hand control to the WizardController, which must be assigned before any button is pressed. The
''' page will not advance unless the entity holds a current non-cash physical or financial asset.
''' </summary>
Public Class FrmMarkToMarketPageOne


    Private objWizardController As WizardController
    Private varStartDate As DateTime
    Private varEndDate As DateTime
    ''' <summary>
    ''' Holds the record found by the overlap search in btnNext_Click. It is set for both full and
    ''' partial overlaps, even when the wizard does not advance.
    ''' </summary>
    Private objMarkToMarketToReverse As MarkToMarketRecord
    ''' <summary>
    ''' True only when the user agreed to reverse a fully contained record.
    ''' </summary>
    Private blnReverse As Boolean

#Region "   Public Properites"


    Public Property Reverse() As Boolean
        Get
            Return blnReverse
        End Get
        Set(ByVal Value As Boolean)
            blnReverse = Value
        End Set
    End Property

    Public Property StartDate() As DateTime
        Get
            Return varStartDate
        End Get
        Set(ByVal Value As DateTime)
            varStartDate = Value
        End Set
    End Property

    Public Property EndDate() As DateTime
        Get
            Return varEndDate
        End Get
        Set(ByVal Value As DateTime)
            varEndDate = Value
        End Set
    End Property

    Public Property MarkToMarketToReverse() As MarkToMarketRecord
        Get
            Return objMarkToMarketToReverse
        End Get
        Set(ByVal Value As MarkToMarketRecord)
            objMarkToMarketToReverse = Value
        End Set
    End Property

    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property

#End Region


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        WizardController.Cancel(Me)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' For a DateTime, Nothing compares as DateTime.MinValue, so this rejects dates that were
        ' never entered.
        If dteEndDate.DateValue = Nothing OrElse dteStartDate.DateValue = Nothing Then

            MessageBox.Show("Please enter a valid start and end date within the current financial year " & _
                "and try again.", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        If dteEndDate.DateValue > Today.Date Then

            MessageBox.Show("End date cannot be in the future." & ControlChars.NewLine & "Please enter a " & _
                "valid end date", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        'Test to see if the start and end date lie within the current financial year
        If dteStartDate.DateValue < GlobalValues.CurrentEntity.StartOfPeriod OrElse _
            dteStartDate.DateValue > GlobalValues.CurrentEntity.EndOfPeriod OrElse _
            dteEndDate.DateValue < GlobalValues.CurrentEntity.StartOfPeriod OrElse _
            dteStartDate.DateValue > dteEndDate.DateValue Then

            ' Reached when the start falls outside the period, the end is before the period start,
            ' or the start is after the end. The end date is bounded only by today, not by the end
            ' of the period.
            MessageBox.Show("Please enter a start and end date within the current financial year and try " & _
                "again.", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        If dteEndDate.DateValue <= Today.Date AndAlso dteStartDate.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso dteEndDate.DateValue <> Nothing AndAlso dteStartDate.DateValue <> Nothing Then

            StartDate = dteStartDate.DateValue
            EndDate = dteEndDate.DateValue

            Dim blnExists As Boolean = False
            Dim datExistingStart As DateTime
            Dim datExistingEnd As DateTime

            Dim objMTM As MarkToMarketRecord
            ' The full-overlap search looks for an unreversed record lying wholly inside the
            ' chosen range. There is no Exit For, so when several records qualify, the last one in
            ' collection order is kept.
            For Each objMTM In GlobalValues.CurrentEntity.MarkToMarketCollection.Items

                If objMTM.StartDate >= StartDate AndAlso objMTM.EndDate <= EndDate AndAlso objMTM.IsReversed = False Then

                    blnExists = True
                    ' datExistingStart is set only here, so it stays Nothing after a partial
                    ' match, and the branch below relies on that to tell a full overlap from a
                    ' partial one.
                    datExistingStart = objMTM.StartDate
                    datExistingEnd = objMTM.EndDate
                    objMarkToMarketToReverse = objMTM

                End If

            Next

            'If not fully contained, try partially contained
            If blnExists = False Then

                Dim objMTM2 As MarkToMarketRecord
                ' The partial search compares only the record's end with the chosen start and
                ' keeps the first hit. For example, an existing record covering days 1–90 against
                ' a new range of days 60–180 fails the full test (1 < 60) but matches here because
                ' 90 > 60.
                For Each objMTM2 In GlobalValues.CurrentEntity.MarkToMarketCollection.Items

                    If objMTM2.EndDate > StartDate AndAlso objMTM2.IsReversed = False Then

                        blnExists = True
                        datExistingEnd = objMTM2.EndDate
                        objMarkToMarketToReverse = objMTM2
                        Exit For

                    End If

                Next

            End If

            ' The asset check runs after the overlap search but before any prompt, so the user is
            ' not asked about reversing when there is nothing to revalue.
            If HaveFinancialAssets() = False AndAlso HavePhysicalAssets() = False Then

                MessageBox.Show("You currently do not have any assets to perform a mark to market." & ControlChars.NewLine & _
                    "Please cancel the mark to market add an asset to your portfolio before performing a mark" & _
                    " to market.", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End If

            If blnExists = False Then

                ' Clears any value left from an earlier Next click on this page.
                blnReverse = False
                WizardController.Next(Me)

            Else

                ' A value of Nothing here means only the partial search matched.
                If datExistingStart <> Nothing Then

                    If MessageBox.Show("A mark to market exists within the period you specified. " & _
                        "You must reverse this mark to market before continuing." & ControlChars.NewLine & _
                        "Do you wish to reverse this mark to market?", "Mark To Market", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                        blnReverse = True
                        WizardController.Next(Me)

                    Else

                        ' Declining keeps the user on this page; the found record stays in
                        ' MarkToMarketToReverse, but Reverse is not set.
                        MessageBox.Show("Please enter a different mark to market period and try again.", _
                        "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End If

                Else

                    ' Partial overlaps cannot be reversed from here. The user is told to start
                    ' after the overlapping record's end date, shown in the entity culture's
                    ' short-date ("d") format.
                    MessageBox.Show("There appears to be a previous mark to market that partially overlaps the date period you specified." & ControlChars.NewLine & _
                        "Please enter a start date after " & _
                        datExistingEnd.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " and try again.", "Mark to Market", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

            End If

        Else
            MessageBox.Show("Please enter a start and end date within the current financial year and try again.", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub FrmMarkToMarketPageOne_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "MarktoMarket.htm")

    End Sub

    'Checks to see if the client has physical assets to revalue
    Private Function HavePhysicalAssets() As Boolean

        ' Returns on the first current PhysicalAsset that is not Cash; Cash is skipped even when
        ' current, and an empty collection gives False.
        Dim objAsset As Asset
        For Each objAsset In GlobalValues.CurrentEntity.AssetCollection.Items

            If TypeOf objAsset Is PhysicalAsset Then

                If CType(objAsset, PhysicalAsset).Status = AssetStatus.Current Then

                    If (TypeOf objAsset Is Cash) = False Then Return True

                End If

            End If

        Next

        Return False

    End Function

    'Checks to see if the client has financial assets to revalue
    Private Function HaveFinancialAssets() As Boolean

        ' Uses the same scan as HavePhysicalAssets but for FinancialBase assets, again skipping
        ' Cash, so the two results together decide whether anything can be revalued.
        Dim objAsset As Asset
        For Each objAsset In GlobalValues.CurrentEntity.AssetCollection.Items

            If TypeOf objAsset Is FinancialBase Then

                If CType(objAsset, FinancialBase).Status = AssetStatus.Current Then

                    If (TypeOf objAsset Is Cash) = False Then Return True

                End If

            End If

        Next

        Return False

    End Function

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        WizardController.Back(Me)
    End Sub
End Class
