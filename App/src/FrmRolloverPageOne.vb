Imports System.Text

Public Class FrmRolloverPageOne

    Dim objWizardController As WizardController 'used to switch between wizard pages
    Private objEndOfPeriod As EndOfPeriod 'object used to define the end of period

    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        'check that the current date is not before the end of the current period
        If Today < GlobalValues.CurrentEntity.EndOfPeriod Then
            ' Only days strictly before the period end are blocked, so the rollover can run on the
            ' last day of the period itself.
            MessageBox.Show("Today's date is " & Today.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & _
            " which is before the end date defined for the current financial " & _
            "period (" & GlobalValues.CurrentEntity.EndOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & _
            ")." & vbCrLf & vbCrLf & "The rollover cannot be processed before the end of the financial period is reached.", _
                "Cannot begin rollover", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'check the dates in the form
        If dtcNextPeriodStart.DateValue = Nothing Then
            MessageBox.Show("The start date of the next financial period has not been " & _
                                "defined as a valid date." & vbCrLf & vbCrLf & "Please enter " & _
                                "a date and try again.", "Start of next period not defined", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dtcNextPeriodEnd.DateValue = Nothing Then
            MessageBox.Show("The end date of the next financial period has not been " & _
                    "defined as a valid date." & vbCrLf & vbCrLf & "Please enter " & _
                    "a date and try again.", "End of next period not defined", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dtcNextPeriodEnd.DateValue < dtcNextPeriodStart.DateValue Then
            MessageBox.Show("The dates entered for the next financial period do not mark " & _
                    "a possible period because the end date is earlier than the start date." & vbCrLf & _
                    vbCrLf & "Please enter a new date range and try again.", _
                    "Invalid date range", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Together with the check above, this means the end must be strictly after the start, so
        ' the next period covers at least two days.
        If dtcNextPeriodEnd.DateValue = dtcNextPeriodStart.DateValue Then
            MessageBox.Show("The dates entered for the next financial period do not mark " & _
                    "a possible period because the end date is the same as the start date." & vbCrLf & _
                    vbCrLf & "Please enter a new date range and try again.", _
                    "Invalid date range", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'copy the start dates and end dates to the EndOfPeriod object passed to this page when it was created
        objEndOfPeriod.StartDateOfCurrentPeriod = dtcCurrentPeriodStart.DateValue
        objEndOfPeriod.EndDateOfCurrentPeriod = dtcCurrentPeriodEnd.DateValue
        objEndOfPeriod.StartDateOfNextPeriod = dtcNextPeriodStart.DateValue
        objEndOfPeriod.EndDateOfNextPeriod = dtcNextPeriodEnd.DateValue


        ' This line is only reached when every check has passed. The dates were copied into the
        ' shared EndOfPeriod object just above, so a rejected click leaves that object unchanged.
        Me.WizardController.Next(Me)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    ''' <summary>
    ''' Fills the period dates, proposes the next period and lists anything the user should finish
    ''' first. The summary warning box pops up every time the page loads and finds problems.
    ''' </summary>
    Private Sub FrmRolloverPageOne_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Utilities.CascadeHelp(Me, "Rollovers.htm")

        'initialise the value of the period defined
        dtcCurrentPeriodStart.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
        dtcCurrentPeriodEnd.DateValue = GlobalValues.CurrentEntity.EndOfPeriod
        ' The next period always starts the day after the current one ends, so there is no gap or
        ' overlap between them.
        dtcNextPeriodStart.DateValue = GlobalValues.CurrentEntity.EndOfPeriod.AddDays(1)

        'set the default number of days for the next financial period
        Dim decDaysInCurrentPeriod As Decimal
        ' The current period's length in days, counting both its first and last day. Example: if
        ' the period runs from day 1 to day 365, the next start is day 366, the difference is 365,
        ' and the proposed next end is day 365 + 365 = day 730.
        decDaysInCurrentPeriod = DateDiff(DateInterval.Day, dtcCurrentPeriodStart.DateValue, dtcNextPeriodStart.DateValue)

        'default the last day in the next financial period
        dtcNextPeriodEnd.DateValue = GlobalValues.CurrentEntity.EndOfPeriod.AddDays(decDaysInCurrentPeriod)

        'variables to be used in the checking of existing loadings
        Dim sbCheckErrorsForStartOfPeriods As New StringBuilder
        Dim sbCheckErrorsForEndOfPeriods As New StringBuilder
        Dim sbCheckErrorsForDepreciation As New StringBuilder

        'check the revaluations for the dates at the start and the end of the period
        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

            ' Cash is never checked for revaluations.
            If Not TypeOf objAsset Is Cash Then

                'check all assets which are current
                If objAsset.Status(GlobalValues.CurrentEntity.EndOfPeriod) = AssetStatus.Current Then

                    ' rev date at end of period
                    If objAsset.Status(GlobalValues.CurrentEntity.EndOfPeriod) = AssetStatus.Current Then
                        ' An asset is listed when no revaluation exists for exactly the period end
                        ' date. A revaluation on any other day does not count.
                        If objAsset.RevaluationCollection.GetAll().Item(GlobalValues.CurrentEntity.EndOfPeriod) Is Nothing Then
                            sbCheckErrorsForEndOfPeriods.Append("-" & objAsset.ID & " : " & _
                            objAsset.ToString() & vbCrLf)
                        End If
                    End If

                    ' rev date at start of period
                    If objAsset.Status(GlobalValues.CurrentEntity.StartOfPeriod) = AssetStatus.Current Then
                        ' The start date is only checked for assets that were already current on
                        ' that day, so assets that became current during the period are not
                        ' flagged here.
                        If objAsset.RevaluationCollection.GetAll().Item(GlobalValues.CurrentEntity.StartOfPeriod) Is Nothing Then
                            sbCheckErrorsForStartOfPeriods.Append("-" & objAsset.ID & " : " & _
                            objAsset.ToString() & vbCrLf)
                        End If
                    End If

                End If

            End If

        Next

        'check for revaluations at the start of the period
        If sbCheckErrorsForStartOfPeriods.ToString.Length <> 0 Then
            ' Each section starts with two line breaks, so the text can begin with blank lines.
            ' The visibility check below trims them away.
            txtProblems.Text += vbCrLf & vbCrLf & "Start of period revaluations not found for:" & vbCrLf & _
                sbCheckErrorsForStartOfPeriods.ToString
        End If

        'check for revaluations at the end of the period
        If sbCheckErrorsForEndOfPeriods.ToString.Length <> 0 Then
            txtProblems.Text += vbCrLf & vbCrLf & "End of period revaluations not found for:" & vbCrLf & _
                sbCheckErrorsForEndOfPeriods.ToString
        End If

        'depreciation not calculated
        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

            If TypeOf objAsset Is PhysicalAsset Then   'Must check each physical asset to be depreciated at the end of the period

                If objAsset.Status(GlobalValues.CurrentEntity.EndOfPeriod) = AssetStatus.Current Then
                    'check if the depreciation has been processed up until the last day of the rolled over period
                    Dim objPhysicalAsset As PhysicalAsset = CType(objAsset, PhysicalAsset)

                    For Each objDepreciationItem As DepreciationItem In objPhysicalAsset.DepreciationSchedule.Items

                        ' Flags an item whose effective life runs to or past the period end but
                        ' whose depreciation stops before that date. Items whose life ended
                        ' earlier are not flagged.
                        If objDepreciationItem.EffectiveLifeEnd >= GlobalValues.CurrentEntity.EndOfPeriod AndAlso _
                            objDepreciationItem.DepreciatedThroughToDate < GlobalValues.CurrentEntity.EndOfPeriod Then

                            sbCheckErrorsForDepreciation.Append("-" & objDepreciationItem.Name & " in " & _
                                objPhysicalAsset.ShortName & " is only depreciated through to " & _
                                Utilities.FormatDateAsString(objDepreciationItem.DepreciatedThroughToDate) & vbCrLf)

                        End If

                    Next

                End If
            End If

        Next

        If sbCheckErrorsForDepreciation.ToString.Length <> 0 Then
            txtProblems.Text += vbCrLf & vbCrLf & "Depreciation is not up to date for:" & vbCrLf & _
                sbCheckErrorsForDepreciation.ToString
        End If

        'check for incomplete dividends or distributions
        Dim sbCheckErrorsForDividends As New StringBuilder

        For Each objDividend As Dividend In GlobalValues.CurrentEntity.DividendCollection.Items
            ' Both period bounds are inclusive. Only records marked DetailsLater are listed.
            If objDividend.Date >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso _
                objDividend.Date <= GlobalValues.CurrentEntity.EndOfPeriod AndAlso _
                objDividend.DetailsLater Then

                sbCheckErrorsForDividends.Append(objDividend.AssetCode & " " & _
                    System.Enum.GetName(GetType(DividendDistributionType), objDividend.DividendDistributionType) & _
                    " recorded for " & objDividend.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & _
                    vbCrLf)

            End If
        Next

        If sbCheckErrorsForDividends.ToString.Length <> 0 Then
            txtProblems.Text += vbCrLf & vbCrLf & _
                "One or more dividend or distribution records are incomplete:" & vbCrLf & _
                sbCheckErrorsForDividends.ToString
        End If

        'show the problems found, if any
        If txtProblems.Text.Trim.Length > 0 Then
            ' The problem list stays hidden unless at least one section produced text.
            lblPleaseCheck.Visible = True
            txtProblems.Visible = True
            ' Forces the newly shown list to repaint before the warning box below appears.
            Me.Refresh()
            Application.DoEvents()
        End If


        ' One summary line for each non-empty section, built from the same builders used to fill
        ' the problem list.
        Dim strMessage As New StringBuilder

        'put together the message to be displayed if necessary
        If sbCheckErrorsForStartOfPeriods.ToString.Trim.Length > 0 Then
            strMessage.Append("- some assets do not have revaluations for the start of this period" & vbCrLf)
        End If

        If sbCheckErrorsForEndOfPeriods.ToString.Trim.Length > 0 Then
            strMessage.Append("- some assets do not have revaluations for the end of this period" & vbCrLf)
        End If

        If sbCheckErrorsForDepreciation.ToString.Trim.Length > 0 Then
            strMessage.Append("- depreciation has not been processed for some physical assets" & vbCrLf)
        End If

        If sbCheckErrorsForDividends.ToString.Trim.Length > 0 Then
            strMessage.Append("- there are one or more dividends or distributions which have not been completed" & vbCrLf)
        End If

        If strMessage.ToString.Trim.Length > 0 Then
            MessageBox.Show("Warning." & vbCrLf & vbCrLf & _
                "Please address the following potential sources of problems before processing the rollover." & _
                vbCrLf & vbCrLf & strMessage.ToString, "Please check", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' This constructor leaves objEndOfPeriod unset, and the Next handler writes into that object.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The form keeps the caller's EndOfPeriod instance, so the dates stored by Next can be read by
    ''' the later pages.
    ''' </summary>
    Public Sub New(ByRef argEndOfPeriod As EndOfPeriod)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        'copy the argument end of period value to the module object EndOfPeriod so it can be passed to the subsequent pages
        objEndOfPeriod = argEndOfPeriod

    End Sub

End Class
