''' <summary>
''' Shows one physical asset's depreciation items as stacked line controls, previews the
''' depreciation expense up to a chosen date, and posts it as a general journal. A constructor
''' stores the asset and Load calls FillUpForm, which builds one line per item, each line's Tag
''' holding its DepreciationItem and its expense box wired to a running total. Both buttons run
''' Validation first and then call PerformDepreciation on each line's tagged item, then rebuild the
''' total with SumDepreciationExpense. Only the process button posts a debit to the entity's
''' depreciation-expense account and a credit to the asset's accumulated-depreciation account, then
''' rolls the shown dates and balances forward.
''' </summary>
Public Class UclDepreciationItems

    Private ObjCurrentPhysicalAsset As PhysicalAsset = Nothing

    Public Sub New(ByRef ArgPhysicalAsset As PhysicalAsset)
        MyBase.New()
        InitializeComponent()
        ObjCurrentPhysicalAsset = ArgPhysicalAsset
    End Sub

    ''' <summary>
    ''' Leaves the asset field Nothing, and FillUpForm reads it on Load, so the asset must be
    ''' supplied through the other constructor before the control loads.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub

    Private Sub UclDepreciationItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillUpForm()

    End Sub

    Private Sub FillUpForm()
        PnlShowGround.Controls.Clear()

        LblAssetName.Text = ObjCurrentPhysicalAsset.ShortName

        Dim IsNewlyAcquired As Boolean
        ' An asset counts as newly acquired when its through-to date was never set (MinValue) or
        ' still equals DateBuilt.
        If ObjCurrentPhysicalAsset.DepreciationThroughToDate <> Date.MinValue AndAlso ObjCurrentPhysicalAsset.DepreciationThroughToDate <> ObjCurrentPhysicalAsset.DateBuilt Then
            IsNewlyAcquired = False
        Else
            IsNewlyAcquired = True
        End If

        Dim ObjDepreciationItem As DepreciationItem
        Dim ObjUclDepItemLine As UclDepItemLine
        ' A new asset starts from DateBuilt itself; otherwise depreciation resumes the day after
        ' the last run, e.g. through 30 June gives from 1 July.
        If IsNewlyAcquired = True Then
            _DcDepreciatedThroughto.DateValue = ObjCurrentPhysicalAsset.DateBuilt
            _dcDepreciateFrom.DateValue = ObjCurrentPhysicalAsset.DateBuilt
        Else
            _DcDepreciatedThroughto.DateValue = ObjCurrentPhysicalAsset.DepreciationThroughToDate
            _dcDepreciateFrom.DateValue = ObjCurrentPhysicalAsset.DepreciationThroughToDate.Date.AddDays(1)
        End If
        For Each ObjDepreciationItem In ObjCurrentPhysicalAsset.DepreciationSchedule.Items
            ObjUclDepItemLine = New UclDepItemLine
            With ObjUclDepItemLine
                ' Lines stack by count, so with a 30-pixel line height the third line lands at y =
                ' 60.
                ObjUclDepItemLine.Location = New Point(0, ObjUclDepItemLine.Size.Height * PnlShowGround.Controls.Count)
                ' The count is read before this line is added, so the first, third, fifth lines
                ' are shaded.
                If PnlShowGround.Controls.Count Mod 2 = 0 Then
                    .BackColor = SystemColors.ControlLight
                End If
                ._LblDescription.Text = ObjDepreciationItem.Name
                ._CubxCost.DecimalValue = ObjDepreciationItem.Cost
                ._LblMethod.Text = ObjDepreciationItem.DepreciationType.ToString
                ._LblMethod.Tag = ObjDepreciationItem.DepreciationType
                ._CubxOpeningAdjustableValue.DecimalValue = ObjDepreciationItem.OpeningAdjustableValue
                ._TbxRate.Text = ObjDepreciationItem.PercentageRate.ToString & "%"
                ' Accumulated depreciation shown is cost less the opening adjustable value, e.g.
                ' 10,000 cost and 7,500 opening gives 2,500.
                ._CubxAccumulatedDepreciation.DecimalValue = ObjDepreciationItem.Cost - ObjDepreciationItem.OpeningAdjustableValue
                .Tag = ObjDepreciationItem
                ' Each text change adds that box's new value to the total, so intermediate values
                ' pile up; the buttons reset the total through SumDepreciationExpense once all
                ' lines are filled.
                AddHandler ._CubxDepreciationExpense.TextChanged, AddressOf CurrencyBxDepreciationExpense_TextChanged
            End With
            PnlShowGround.Controls.Add(ObjUclDepItemLine)
        Next
        ' The through-to date shown is overwritten by the last record of the first item only; the
        ' other items' records are not checked.
        If ObjCurrentPhysicalAsset.DepreciationSchedule.Items.Count > 0 Then
            If ObjCurrentPhysicalAsset.DepreciationSchedule.Items(0) IsNot Nothing Then
                Dim ObjDepItem As DepreciationItem = DirectCast(ObjCurrentPhysicalAsset.DepreciationSchedule.Items(0), DepreciationItem)
                Dim ArrLstRECORDS As ArrayList = ObjDepItem.DepreciationRecords.Records
                ' Nothing compares as 0 for an Integer, so this only skips an empty record list.
                If ArrLstRECORDS.Count <> Nothing Then
                    Dim LastPosition As Integer = ArrLstRECORDS.Count
                    _DcDepreciatedThroughto.DateValue = (DirectCast(ArrLstRECORDS(LastPosition - 1), DepreciationItemDepreciationRecord)).DepreciationProcessedTo
                End If
            End If
        End If
        ' The panel was cleared at the start, so a zero count here means the schedule has no
        ' items.
        If PnlShowGround.Controls.Count = 0 Then
            Dim LblNoDepItem As New Label()
            LblNoDepItem.Text = "There are No Depreciations Items for the Chosen Physical Asset."
            LblNoDepItem.Location = New Point(100, 5)
            LblNoDepItem.Size = New Size(400, 35)
            PnlShowGround.Controls.Add(LblNoDepItem)
        End If
    End Sub


    ''' <summary>
    ''' Checks run in order: unset date, before period start, before acquisition date, after period
    ''' end; the first failure shows its message and returns False.
    ''' </summary>
    Private Function Validation() As Boolean
        If _DcPerformDepTo.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter a valid depreciate through to Date.", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf _DcPerformDepTo.DateValue <> Date.MinValue Then
            If _DcPerformDepTo.DateValue < GlobalValues.CurrentEntity.StartOfPeriod Then
                MessageBox.Show("Please enter a Date between " & Utilities.FormatDateAsString(GlobalValues.CurrentEntity.StartOfPeriod) & " and " & Utilities.FormatDateAsString(GlobalValues.CurrentEntity.EndOfPeriod) & " .", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            ElseIf _DcPerformDepTo.DateValue < ObjCurrentPhysicalAsset.AcquisitionDate Then
                MessageBox.Show("Please enter a Date between " & Utilities.FormatDateAsString(ObjCurrentPhysicalAsset.AcquisitionDate) & " and " & Utilities.FormatDateAsString(GlobalValues.CurrentEntity.EndOfPeriod) & " .", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            ElseIf _DcPerformDepTo.DateValue > GlobalValues.CurrentEntity.EndOfPeriod Then
                MessageBox.Show("Please enter a Date between " & Utilities.FormatDateAsString(GlobalValues.CurrentEntity.StartOfPeriod) & " and " & Utilities.FormatDateAsString(GlobalValues.CurrentEntity.EndOfPeriod) & " .", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub CurrencyBxDepreciationExpense_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender is the expense CurrencyBox of one line, since only those boxes are wired to
        ' this handler.
        CurrBxTotalDepExpense.DecimalValue += DirectCast(sender, CurrencyBox).DecimalValue
    End Sub

    Private Sub SumDepreciationExpense()
        ' Recomputing from zero discards whatever the TextChanged handler accumulated while values
        ' were being set.
        CurrBxTotalDepExpense.DecimalValue = 0
        For Each ObjCtrl As Control In PnlShowGround.Controls
            If TypeOf ObjCtrl Is UclDepItemLine Then
                CurrBxTotalDepExpense.DecimalValue += DirectCast(ObjCtrl, UclDepItemLine)._CubxDepreciationExpense.DecimalValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' Preview only: the item's depreciation is computed with the second and third flags False, and
    ''' nothing is posted or rolled forward.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Validation() = True Then
            CurrBxTotalDepExpense.DecimalValue = 0
            Dim ObjUclDepItemLine As UclDepItemLine
            For Each ObjCtrl As Control In PnlShowGround.Controls
                ObjUclDepItemLine = TryCast(ObjCtrl, UclDepItemLine)
                If ObjUclDepItemLine Is Nothing Then Continue For
                ObjUclDepItemLine._CubxDepreciationExpense.Visible = True
                If ObjUclDepItemLine.Tag IsNot Nothing AndAlso TypeOf (ObjUclDepItemLine.Tag) Is DepreciationItem Then
                    ObjUclDepItemLine._CubxDepreciationExpense.DecimalValue = DirectCast(ObjUclDepItemLine.Tag, DepreciationItem).PerformDepreciation(_DcPerformDepTo.DateValue, False, False, False, True)
                End If
            Next
            SumDepreciationExpense()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same per-line computation as the preview but with the second and third flags True,
    ''' then posts one journal for the total.
    ''' </summary>
    Private Sub BttnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttnProcess.Click
        Dim IsThereAnExpense As Boolean = False
        If Validation() = True Then
            ' The total is reset again by SumDepreciationExpense after the loop, so this text only
            ' shows during the loop.
            CurrBxTotalDepExpense.Text = "$ 0.00"

            Dim ObjUclDepItemLine As UclDepItemLine
            For Each ObjCtrl As Control In PnlShowGround.Controls
                ObjUclDepItemLine = TryCast(ObjCtrl, UclDepItemLine)
                ' Only the no-items notice is not a line; with no item there is nothing to post.
                If ObjUclDepItemLine Is Nothing Then
                    ' Setting the flag True blocks posting; so does any line below whose computed
                    ' expense is zero.
                    IsThereAnExpense = True
                    Continue For
                End If
                ' Expense boxes are shown once a run has computed them.
                ObjUclDepItemLine._CubxDepreciationExpense.Visible = True
                If ObjUclDepItemLine.Tag IsNot Nothing AndAlso TypeOf (ObjUclDepItemLine.Tag) Is DepreciationItem Then
                    ObjUclDepItemLine._CubxDepreciationExpense.DecimalValue = DirectCast(ObjUclDepItemLine.Tag, DepreciationItem).PerformDepreciation(_DcPerformDepTo.DateValue, True, True, False, True)
                    If ObjUclDepItemLine._CubxDepreciationExpense.DecimalValue = 0 Then
                        IsThereAnExpense = True
                    End If
                End If
            Next
            SumDepreciationExpense()

            If IsThereAnExpense = False Then

                Dim ObjTransaction As New Transaction
                ' Debit and credit both carry the same total, so the journal balances by
                ' construction.
                ObjTransaction.AddLineItem(New LineItem(GlobalValues.CurrentEntity.AccountReferences("DREXP-DEXP").ToString, CurrBxTotalDepExpense.DecimalValue, LineItemType.Debit, Nothing, "", "", False, False))
                ObjTransaction.AddLineItem(New LineItem(ObjCurrentPhysicalAsset.AccumulatedDepreciationAccountNumber, CurrBxTotalDepExpense.DecimalValue, LineItemType.Credit, Nothing, "", "", False, False))


                ' The journal is dated at the depreciate-to date, which Validation keeps in the period.
                ObjTransaction.DateMarked = _DcPerformDepTo.DateValue
                ' DateCreated records the day of posting, while DateMarked carries the
                ' depreciation date.
                ObjTransaction.DateCreated = Today.Date
                ObjTransaction.Memo = "Processing of Depreciation for " & ObjCurrentPhysicalAsset.ShortName & " ID:" & ObjCurrentPhysicalAsset.ID
                ObjTransaction.Type = TransactionType.GeneralJournal
                ObjTransaction.PaymentReceiptJournalType = "Neither"
                ObjTransaction.AdditionalInfoType = AdditionalInfoType.Depreciation
                ObjTransaction.Process()

                MessageBox.Show("The following transaction has been processed to record the depreciation process:" & vbCrLf & vbCrLf & ObjTransaction.FullDisplayString, "Process Transaction", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' After posting, the through-to date becomes the processed date for the next run.
                _DcDepreciatedThroughto.DateValue = _DcPerformDepTo.DateValue
                ' If the processed date is DateBuilt or the period start, the next run starts on
                ' that same date; otherwise it starts the next day, e.g. processed to 31 March
                ' gives from 1 April.
                If _DcDepreciatedThroughto.DateValue = ObjCurrentPhysicalAsset.DateBuilt OrElse _DcDepreciatedThroughto.DateValue = GlobalValues.CurrentEntity.StartOfPeriod Then
                    _dcDepreciateFrom.DateValue = _DcPerformDepTo.DateValue
                Else
                    _dcDepreciateFrom.DateValue = _DcPerformDepTo.DateValue.AddDays(1)
                End If
                ' Clearing the date makes Validation reject another run until a new date is
                ' entered.
                _DcPerformDepTo.DateValue = Date.MinValue
                Dim ObjProcessedItemLine As UclDepItemLine
                For Each ObjCtrl As Control In PnlShowGround.Controls
                    ObjProcessedItemLine = TryCast(ObjCtrl, UclDepItemLine)
                    If ObjProcessedItemLine Is Nothing Then Continue For
                    ' Each line moves its posted expense into accumulated depreciation and zeroes
                    ' the expense, e.g. 2,500 accumulated plus 500 expense shows 3,000.
                    ObjProcessedItemLine._CubxAccumulatedDepreciation.DecimalValue += ObjProcessedItemLine._CubxDepreciationExpense.DecimalValue
                    ObjProcessedItemLine._CubxDepreciationExpense.DecimalValue = 0
                Next
            Else
                'No processing as a Depreciation Item has no Depreciation Expense for the Period ending the Chosen "Depreciate to Date"
            End If
        End If
    End Sub
End Class
