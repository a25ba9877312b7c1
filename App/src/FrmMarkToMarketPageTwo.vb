' Second page of a mark-to-market wizard: it values every in-scope asset at the start and end
' dates chosen on page one, lays the figures out as rows in a scrolling panel, and records the
' same figures in a MarkToMarketRecord for later steps. Load reads the dates from the page-one
' form found through WizardController.ReferenceForm and then calls CalculateAssetValues. That
' method walks asset classes, physical first and then financial, picks assets with
' GetAssetsInAssetClass, and prices each one through GetStartRevaluation, GetEndRevaluation and
' AssetChangedDollar. The total change it finds is exposed as AmountToSplit.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class FrmMarkToMarketPageTwo

    ''' <summary>
    ''' Must be assigned before the form loads, because Load reads ReferenceForm from it and all
    ''' three navigation buttons call through it.
    ''' </summary>
    Private objWizardController As WizardController
    ''' <summary>
    ''' Copied from page one's date controls in Load. Every valuation, date filter and block lookup
    ''' below reads these two fields.
    ''' </summary>
    Private dteStartDate As Date
    Private dteEndDate As Date
    ''' <summary>
    ''' Page one of the wizard, cast from WizardController.ReferenceForm; used only during Load.
    ''' </summary>
    Private objReferenceForm As FrmMarkToMarketPageOne
    ''' <summary>
    ''' Set to the grand total change at the end of CalculateAssetValues and only readable through
    ''' AmountToSplit.
    ''' </summary>
    Private decAmountToSplit As Decimal
    ''' <summary>
    ''' Rebuilt from scratch on every CalculateAssetValues run, so a record assigned through the
    ''' property is replaced when the form loads.
    ''' </summary>
    Private objMarkToMarketRecord As MarkToMarketRecord
    ''' <summary>
    ''' Taken from page one in Load only when page one holds one, so a value assigned here earlier
    ''' is kept if page one has none.
    ''' </summary>
    Private objMarkToMarketToReverse As MarkToMarketRecord

    Public Property MarkToMarketToReverse() As MarkToMarketRecord
        Get
            Return objMarkToMarketToReverse
        End Get
        Set(ByVal value As MarkToMarketRecord)
            objMarkToMarketToReverse = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the category lines and totals built by CalculateAssetValues for the chosen period.
    ''' </summary>
    Public Property MarkToMarketRecord() As MarkToMarketRecord
        Get
            Return objMarkToMarketRecord
        End Get
        Set(ByVal Value As MarkToMarketRecord)
            objMarkToMarketRecord = Value
        End Set
    End Property

    ''' <summary>
    ''' Equals TotalSummaryChangeValue of the record, the sum of all category change values shown on
    ''' the page.
    ''' </summary>
    Public ReadOnly Property AmountToSplit() As Decimal
        Get
            Return decAmountToSplit
        End Get
    End Property

    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property

    ''' <summary>
    ''' Each navigation button hands this page to the controller, which decides where the wizard
    ''' goes next.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.WizardController.Next(Me)
    End Sub

    Private Sub FrmMarkToMarketPageTwo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "MarktoMarket.htm")
        ' The cast fails if the controller's reference form is not the page-one form, so this page
        ' is only usable within that wizard.
        objReferenceForm = CType(Me.WizardController.ReferenceForm, FrmMarkToMarketPageOne)

        If objReferenceForm.MarkToMarketToReverse IsNot Nothing Then
            objMarkToMarketToReverse = objReferenceForm.MarkToMarketToReverse
        End If

        ' The heading uses page one's StartDate and EndDate properties formatted as short dates in
        ' the current entity's culture, appended to whatever text the label already holds.
        Me.lblIntro.Text &= " " & objReferenceForm.StartDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " - " & objReferenceForm.EndDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        Me.dteStartDate = Me.objReferenceForm.dteStartDate.DateValue
        Me.dteEndDate = Me.objReferenceForm.dteEndDate.DateValue
        ' Must run after the dates are copied above, because every value and filter depends on
        ' them.
        CalculateAssetValues()
    End Sub

    ''' <summary>
    ''' Builds the opening valuation for an asset. For a physical asset whose acquisition falls on
    ''' or after the start date, a revaluation dated at the start with the cost base as its value is
    ''' made up. For example, with a start of 1 Jan and acquisition on 1 Mar, the cost base is used.
    ''' Otherwise the stored revaluation at the start date is looked up. Any non-physical asset is
    ''' cast to FinancialBase and priced from AdjustedStartingMarketValuePerUnit over the whole
    ''' period.
    ''' </summary>
    Private Function GetStartRevaluation(ByVal ArgAsset As Asset) As Revaluation
        Dim dteTempDate As Date = Me.dteStartDate
        Dim decNewValue As Decimal

        If TypeOf ArgAsset Is PhysicalAsset Then
            ' The comparison is inclusive, so an asset acquired exactly on the start date also
            ' opens at cost base.
            If dteTempDate <= CType(ArgAsset, PhysicalAsset).AcquisitionDate Then
                decNewValue = CType(ArgAsset, PhysicalAsset).CostBase
                Return New Revaluation(dteTempDate, ArgAsset, decNewValue, Nothing)
            Else
                Return ArgAsset.RevaluationCollection.GetRevaluation(dteTempDate)
            End If
        Else
            decNewValue = CType(ArgAsset, FinancialBase).AdjustedStartingMarketValuePerUnit(Me.dteStartDate, Me.dteEndDate)
            Return New Revaluation(dteTempDate, ArgAsset, decNewValue, Nothing)
        End If
    End Function

    ''' <summary>
    ''' Closing valuation is always read from the asset's stored revaluations at the end date, with
    ''' no cost-base case.
    ''' </summary>
    Private Function GetEndRevaluation(ByVal ArgAsset As Asset) As Revaluation
        Return ArgAsset.RevaluationCollection.GetRevaluation(Me.dteEndDate)
    End Function

    ''' <summary>
    ''' Gives the change over the period as end value minus start value, passed through
    ''' Utilities.FormatNumber with 4 places. For financial assets both values are first multiplied
    ''' by the same factor, the asset's default indexed value at the end date. For example, 2.50 and
    ''' 3.00 with a factor of 100 give 250 and 300, for a change of 50.
    ''' </summary>
    Private Function AssetChangedDollar(ByVal ArgAsset As Asset) As Decimal
        Dim decStartValue As Decimal
        Dim decEndValue As Decimal

        If TypeOf ArgAsset Is PhysicalAsset Then
            decStartValue = GetStartRevaluation(ArgAsset).NewValue
            decEndValue = GetEndRevaluation(ArgAsset).NewValue
            Return Utilities.FormatNumber((decEndValue - decStartValue), 4, True)
        ElseIf TypeOf ArgAsset Is FinancialBase Then
            Dim objAsset As FinancialBase = CType(ArgAsset, FinancialBase)
            ' Both sides use the end-date factor, so the change reflects only the movement in
            ' value and not any change in that factor during the period.
            decStartValue = GetStartRevaluation(objAsset).NewValue * objAsset(dteEndDate)
            decEndValue = GetEndRevaluation(objAsset).NewValue * objAsset(dteEndDate)

            Return Utilities.FormatNumber((decEndValue - decStartValue), 4, True)
        End If
    End Function

    ''' <summary>
    ''' Builds the whole on-screen report and the MarkToMarketRecord in one pass. Controls are
    ''' stacked vertically by advancing intYPosition by each control's height after placing it.
    ''' Physical classes come first, then financial classes. Each class becomes one
    ''' MarkToMarketAssetLine with one inner line per asset row. Grand totals are summed across both
    ''' sections.
    ''' </summary>
    Private Sub CalculateAssetValues()
        Dim bolFirst As Boolean

        Dim decTotalStart As Decimal
        Dim decTotalEnd As Decimal
        Dim decTotalChange As Decimal

        Dim objCategoryLine As MarkToMarketAssetLine
        Dim intPanelX As Integer = 0
        Dim intPanelY As Integer = 0

        Dim decStartValue As Decimal
        Dim decEndValue As Decimal
        Dim decChangeValue As Decimal

        Dim decCategoryTotalStartValue As Decimal
        Dim decCategoryTotalEndValue As Decimal
        Dim decCategoryTotalChangeValue As Decimal

        Dim bolStartCategory As Boolean = False

        Me.pnlAssets.Controls.Add(Me.lblPhysicalTitle)
        Dim intYPosition As Integer = 0

        decTotalStart = 0
        decTotalEnd = 0
        decTotalChange = 0

        ' Clearing here removes any rows from an earlier run, as well as the label added just
        ' above, so the panel only holds what this pass creates.
        Me.pnlAssets.Controls.Clear()
        bolFirst = False
        ' A fresh record per run keeps the asset lines from being added twice if this method is
        ' called again.
        Me.objMarkToMarketRecord = New MarkToMarketRecord
        Me.objMarkToMarketRecord.StartDate = Me.dteStartDate
        Me.objMarkToMarketRecord.EndDate = Me.dteEndDate
        Me.objMarkToMarketRecord.IsReversed = False

        ' The section header appears only when at least one current, non-Cash physical asset
        ' exists anywhere in the entity.
        If Me.HavePhysicalAssets() Then
            Dim objTitleLabel As New Label
            objTitleLabel.Text = "Physical Assets"
            objTitleLabel.AutoSize = True
            objTitleLabel.Font = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold Or FontStyle.Underline, _
               GraphicsUnit.Point, CType(0, Byte))
            objTitleLabel.Location = New Point(intPanelX, intYPosition)

            Me.pnlAssets.Controls.Add(objTitleLabel)
            ' Double height leaves a blank gap below the section header.
            intYPosition += (objTitleLabel.Height * 2)

            For Each objClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                ' Undefined classes are skipped, and a class with no qualifying assets gets no
                ' header and no category line.
                If objClass.IsPhysical AndAlso Not objClass.Undefined Then
                    Dim objAssets As ArrayList = GetAssetsInAssetClass(objClass.Number)

                    If objAssets.Count > 0 Then
                        ' Per-class totals restart at zero for every class that has assets.
                        decStartValue = 0
                        decEndValue = 0
                        decChangeValue = 0
                        decCategoryTotalStartValue = 0
                        decCategoryTotalEndValue = 0
                        decCategoryTotalChangeValue = 0

                        Dim objTitleLabel2 As New Label
                        objTitleLabel2.Text = objClass.Name
                        objTitleLabel2.Font = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold Or FontStyle.Underline, _
                           GraphicsUnit.Point, CType(0, Byte))
                        objTitleLabel2.Location = New Point(intPanelX, intYPosition)

                        Me.pnlAssets.Controls.Add(objTitleLabel2)
                        intYPosition += objTitleLabel2.Height

                        objCategoryLine = New MarkToMarketAssetLine
                        objCategoryLine.AssetName = objClass.Name
                        objCategoryLine.AssetClassNumber = objClass.Number


                        For Each objAsset As Asset In objAssets
                            Dim objPhysical As PhysicalAsset = CType(objAsset, PhysicalAsset)

                            ' GetAssetsInAssetClass does not filter physical assets by status, so
                            ' assets that are not current are dropped here. They add nothing to
                            ' the rows, the totals or the record.
                            If objPhysical.Status = AssetStatus.Current Then
                                Dim objTempLine1 As New AssetValueTitleLine
                                Dim objTempLine As AssetValueLine
                                objTempLine1.lblAsset.Text = objPhysical.ShortName
                                objTempLine1.Location = New Point(intPanelX, intYPosition)

                                Me.pnlAssets.Controls.Add(objTempLine1)
                                intYPosition += objTempLine1.Height

                                decStartValue = Me.GetStartRevaluation(objAsset).NewValue
                                decEndValue = Me.GetEndRevaluation(objAsset).NewValue
                                decChangeValue = Me.AssetChangedDollar(objAsset)

                                objTempLine = New AssetValueLine
                                objTempLine.lblAsset.Text = objAsset.ShortName
                                objTempLine.lblStartValue.Text = Utilities.FormatAsLocalCurrency(decStartValue, 2)
                                objTempLine.lblEndValue.Text = Utilities.FormatAsLocalCurrency(decEndValue, 2)
                                objTempLine.lblChangeValue.Text = Utilities.FormatAsLocalCurrency(decChangeValue, 2)
                                objTempLine.Location = New Point(intPanelX, intYPosition)

                                Me.pnlAssets.Controls.Add(objTempLine)
                                intYPosition += objTempLine.Height

                                ' Under each physical asset, a dashed rule is followed by a second
                                ' row repeating that asset's three values, acting as a one-asset
                                ' subtotal.
                                objTempLine = New AssetValueLine
                                objTempLine.lblAsset.Text = ""
                                objTempLine.lblStartValue.Text = "-------------------"
                                objTempLine.lblEndValue.Text = "-------------------"
                                objTempLine.lblChangeValue.Text = "-------------------"
                                objTempLine.Location = New Point(intPanelX, intYPosition)
                                Me.pnlAssets.Controls.Add(objTempLine)
                                intYPosition += objTempLine.Height

                                objTempLine = New AssetValueLine
                                objTempLine.lblAsset.Text = ""
                                objTempLine.lblStartValue.Text = Utilities.FormatAsLocalCurrency(decStartValue, 2)
                                objTempLine.lblEndValue.Text = Utilities.FormatAsLocalCurrency(decEndValue, 2)
                                objTempLine.lblChangeValue.Text = Utilities.FormatAsLocalCurrency(decChangeValue, 2)
                                objTempLine.Location = New Point(intPanelX, intYPosition)

                                Me.pnlAssets.Controls.Add(objTempLine)
                                ' The extra 6 pixels separate one asset's group from the next.
                                intYPosition += objTempLine.Height + 6

                                ' Each physical asset feeds both the grand totals and the current
                                ' class totals. The class totals become the category line's totals
                                ' after the loop.
                                decTotalStart += decStartValue
                                decTotalEnd += decEndValue
                                decTotalChange += decChangeValue
                                decCategoryTotalStartValue += decStartValue
                                decCategoryTotalEndValue += decEndValue
                                decCategoryTotalChangeValue += decChangeValue

                                Dim objInnerAsset As New MarkToMarketInnerLine
                                objInnerAsset.AssetName = objAsset.ShortName
                                objInnerAsset.StartValue = decStartValue
                                objInnerAsset.EndValue = decEndValue
                                objInnerAsset.ChangeValue = decChangeValue
                                objCategoryLine.InnerLines.Add(objInnerAsset)
                            End If

                        Next

                        objCategoryLine.TotalStartValue = decCategoryTotalStartValue
                        objCategoryLine.TotalEndValue = decCategoryTotalEndValue
                        objCategoryLine.TotalChangeValue = decCategoryTotalChangeValue
                        ' The category line is added even when none of its assets were current, in
                        ' which case it has no inner lines and zero totals.
                        Me.objMarkToMarketRecord.AssetLines.Add(objCategoryLine)
                    End If
                End If
            Next
        End If

        If Me.HaveFinancialAssets() Then
            Dim objTitleLabel As New Label
            objTitleLabel.Text = "Financial Assets"
            objTitleLabel.Font = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold Or FontStyle.Underline, _
               GraphicsUnit.Point, CType(0, Byte))
            objTitleLabel.Location = New Point(intPanelX, intYPosition)

            Me.pnlAssets.Controls.Add(objTitleLabel)
            intYPosition += (objTitleLabel.Height * 2)

            For Each objClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                ' Same class filter as the physical section, but on IsFinancial.
                If objClass.IsFinancial AndAlso Not objClass.Undefined Then
                    Dim objAssets As ArrayList = GetAssetsInAssetClass(objClass.Number)

                    If objAssets.Count > 0 Then
                        decCategoryTotalStartValue = 0
                        decCategoryTotalEndValue = 0
                        decCategoryTotalChangeValue = 0
                        Dim objTitleLabel2 As New Label
                        objTitleLabel2.Text = objClass.Name
                        objTitleLabel2.Font = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold Or FontStyle.Underline, _
                           GraphicsUnit.Point, CType(0, Byte))
                        objTitleLabel2.Location = New Point(intPanelX, intYPosition)

                        Me.pnlAssets.Controls.Add(objTitleLabel2)
                        intYPosition += objTitleLabel2.Height

                        objCategoryLine = New MarkToMarketAssetLine
                        objCategoryLine.AssetName = objClass.Name
                        objCategoryLine.AssetClassNumber = objClass.Number

                        ' The list holds only financial assets here because the class is
                        ' financial. Any other type in the list would fail this loop's cast.
                        For Each objFinancialAsset As FinancialBase In objAssets
                            Dim decStartingValue As Decimal = 0
                            Dim decEndingValue As Decimal = 0
                            Dim decChangingValue As Decimal = 0

                            ' In this section the category total variables hold the sum for one
                            ' asset across its blocks. They restart per asset, and the class-wide
                            ' sum is built up on objCategoryLine below.
                            decCategoryTotalStartValue = 0
                            decCategoryTotalEndValue = 0
                            decCategoryTotalChangeValue = 0

                            ' Checks the asset's Status without a date, whereas
                            ' GetAssetsInAssetClass checks status at the end date, so both must be
                            ' not Sold for the asset to appear.
                            If objFinancialAsset.Status <> AssetStatus.Sold Then
                                Dim objTempLine1 As New AssetValueTitleLine
                                Dim objTempLine As AssetValueLine
                                objTempLine1.lblAsset.Text = objFinancialAsset.ShortName
                                objTempLine1.Location = New Point(intPanelX, intYPosition)

                                Me.pnlAssets.Controls.Add(objTempLine1)
                                intYPosition += objTempLine1.Height

                                ' Each block in the class at the end date is searched for assets
                                ' with the same ShortName. Every match gets its own row and inner
                                ' line, so one asset can produce several rows, and the total row
                                ' below sums them.
                                For Each block As FinancialBlock In FinancialAssetHelper.BlocksInClass(objFinancialAsset.AssetClassNumber, Me.dteEndDate, Nothing)
                                    For Each objInnerFinancialAsset As FinancialBase In block.Assets
                                        If objInnerFinancialAsset.ShortName.Equals(objFinancialAsset.ShortName) Then
                                            decStartingValue = 0
                                            decEndingValue = 0
                                            decChangingValue = 0

                                            objTempLine = New AssetValueLine
                                            objTempLine.lblAsset.Text = objInnerFinancialAsset.ToString
                                            ' Same factor as in AssetChangedDollar, so the row's
                                            ' change equals end minus start up to that method's
                                            ' 4-place formatting.
                                            decStartingValue = Me.GetStartRevaluation(objInnerFinancialAsset).NewValue * objInnerFinancialAsset(dteEndDate)
                                            decEndingValue = Me.GetEndRevaluation(objInnerFinancialAsset).NewValue * objInnerFinancialAsset(dteEndDate)
                                            decChangingValue = Me.AssetChangedDollar(objInnerFinancialAsset)
                                            objTempLine.lblStartValue.Text = Utilities.FormatAsLocalCurrency(decStartingValue, 2)
                                            objTempLine.lblEndValue.Text = Utilities.FormatAsLocalCurrency(decEndingValue, 2)
                                            objTempLine.lblChangeValue.Text = Utilities.FormatAsLocalCurrency(decChangingValue, 2)
                                            objTempLine.Location = New Point(intPanelX, intYPosition)

                                            Me.pnlAssets.Controls.Add(objTempLine)
                                            intYPosition += objTempLine.Height

                                            decCategoryTotalStartValue += decStartingValue
                                            decCategoryTotalEndValue += decEndingValue
                                            decCategoryTotalChangeValue += decChangingValue

                                            Dim objInnerAsset As New MarkToMarketInnerLine
                                            objInnerAsset.AssetName = objInnerFinancialAsset.ToString()
                                            objInnerAsset.StartValue = decStartingValue
                                            objInnerAsset.EndValue = decEndingValue
                                            objInnerAsset.ChangeValue = decChangingValue
                                            objCategoryLine.InnerLines.Add(objInnerAsset)
                                        End If
                                    Next
                                Next
                                ' The dashed rule and total row follow even when no block matched,
                                ' in which case the totals shown are zero.
                                objTempLine = New AssetValueLine
                                objTempLine.lblAsset.Text = ""
                                objTempLine.lblStartValue.Text = "-------------------"
                                objTempLine.lblEndValue.Text = "-------------------"
                                objTempLine.lblChangeValue.Text = "-------------------"
                                objTempLine.Location = New Point(intPanelX, intYPosition)
                                Me.pnlAssets.Controls.Add(objTempLine)
                                intYPosition += objTempLine.Height

                                objTempLine = New AssetValueLine
                                objTempLine.lblAsset.Text = ""
                                objTempLine.lblStartValue.Text = Utilities.FormatAsLocalCurrency(decCategoryTotalStartValue, 2)
                                objTempLine.lblEndValue.Text = Utilities.FormatAsLocalCurrency(decCategoryTotalEndValue, 2)
                                objTempLine.lblChangeValue.Text = Utilities.FormatAsLocalCurrency(decCategoryTotalChangeValue, 2)
                                objTempLine.Location = New Point(intPanelX, intYPosition)

                                Me.pnlAssets.Controls.Add(objTempLine)
                                intYPosition += objTempLine.Height + 6

                                decTotalStart += decCategoryTotalStartValue
                                decTotalEnd += decCategoryTotalEndValue
                                decTotalChange += decCategoryTotalChangeValue

                                ' Added with += because the category line collects all of the
                                ' class's assets, while the local totals are reset for each asset.
                                objCategoryLine.TotalStartValue += decCategoryTotalStartValue
                                objCategoryLine.TotalEndValue += decCategoryTotalEndValue
                                objCategoryLine.TotalChangeValue += decCategoryTotalChangeValue
                            End If
                        Next
                        Me.objMarkToMarketRecord.AssetLines.Add(objCategoryLine)
                    End If
                End If
            Next
        End If

        ' The summary labels sit outside the panel and show the grand totals under an underline
        ' row.
        Me.lblTotalTitle.Text = vbCrLf & "Total Summary:"
        Me.lblTotalStart.Text = "____________" & vbCrLf & Utilities.FormatAsLocalCurrency(decTotalStart, 2)
        Me.lblTotalEnd.Text = "____________" & vbCrLf & Utilities.FormatAsLocalCurrency(decTotalEnd, 2)
        Me.lblTotalChange.Text = "____________" & vbCrLf & Utilities.FormatAsLocalCurrency(decTotalChange, 2)

        Me.objMarkToMarketRecord.TotalSummaryStartValue = decTotalStart
        Me.objMarkToMarketRecord.TotalSummaryEndValue = decTotalEnd
        Me.objMarkToMarketRecord.TotalSummaryChangeValue = decTotalChange
        ' The amount handed on to later wizard steps is the net change across both sections.
        Me.decAmountToSplit = decTotalChange
    End Sub

#Region " Helper functions "
    ''' <summary>
    ''' True as soon as one physical asset with Current status that is not Cash is found. This only
    ''' decides whether the section header is drawn.
    ''' </summary>
    Private Function HavePhysicalAssets() As Boolean
        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If TypeOf objAsset Is PhysicalAsset Then
                If CType(objAsset, PhysicalAsset).Status = AssetStatus.Current Then
                    If Not TypeOf objAsset Is Cash Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same test as HavePhysicalAssets, applied to FinancialBase assets.
    ''' </summary>
    Private Function HaveFinancialAssets() As Boolean
        Dim objFinancial As FinancialBase

        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If TypeOf objAsset Is FinancialBase Then
                objFinancial = CType(objAsset, FinancialBase)

                If objFinancial.Status = AssetStatus.Current Then
                    If Not TypeOf objAsset Is Cash Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Collects the assets of one class that fall within the period. Physical assets are kept
    ''' regardless of status. Financial assets must not be Sold as of the end date. Anything that is
    ''' neither physical nor FinancialBase is never returned. Each later check can only clear
    ''' bolAdd, so their order does not matter. An empty list makes the caller skip the class.
    ''' </summary>
    Private Function GetAssetsInAssetClass(ByVal strAssetClassNumber As String) As ArrayList
        Dim objAssets As New ArrayList
        Dim bolAdd As Boolean

        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            ' The class number match uses String.Equals, so it is exact and case-sensitive.
            If objAsset.AssetClassNumber.Equals(strAssetClassNumber) Then
                If TypeOf objAsset Is PhysicalAsset OrElse _
                   (TypeOf objAsset Is FinancialBase AndAlso _
                    CType(objAsset, FinancialBase).Status(dteEndDate) <> AssetStatus.Sold) Then
                    ' Starts as included; each check below can only exclude.
                    bolAdd = True

                    'For Physical Assets the acquisition date must be on or before the EndDate
                    If TypeOf objAsset Is PhysicalAsset Then
                        ' Strictly later than the end date excludes the asset, so one acquired on
                        ' the end date is still included.
                        If CType(objAsset, PhysicalAsset).AcquisitionDate > Me.dteEndDate Then
                            bolAdd = False
                        End If
                    End If

                    'For Standard Financial assets the purchase date must be on or before the EndDate
                    If TypeOf objAsset Is FinancialStandard Then
                        If CType(objAsset, FinancialStandard).PurchaseDate > Me.dteEndDate Then
                            bolAdd = False
                        End If
                    End If

                    'Date taken must be on or before the EndDate for Derivatives
                    If TypeOf objAsset Is FinancialDerivative Then
                        If CType(objAsset, FinancialDerivative).DateTakenOrWritten > Me.dteEndDate Then
                            bolAdd = False
                        End If
                    End If

                    'Don't select Written Derivatives
                    If TypeOf objAsset Is FinancialDerivative Then
                        ' Excluded regardless of date, even if taken before the end date.
                        If CType(objAsset, FinancialDerivative).DerivativeAction = DerivativeAction.Write Then
                            bolAdd = False
                        End If
                    End If

                    If bolAdd Then
                        ' Add assets if it doesn't already appear. This is required because brokerage cash
                        ' accounts are listed multiple times in AssetCollection.Items, once for each security.
                        If Not AssetAlreadyAdded(objAsset, objAssets) Then
                            objAssets.Add(objAsset)
                        End If
                    End If
                End If
            End If
        Next

        ' Returned in AssetCollection order, which sets the row order on screen and in the record.
        Return objAssets
    End Function

    ''' <summary>
    ''' Linear scan matching on ShortName only, so two different assets sharing a short name are
    ''' treated as the same and only the first is kept. An empty list returns False.
    ''' </summary>
    Private Function AssetAlreadyAdded(ByVal argAsset As Asset, ByVal argArray As ArrayList) As Boolean
        For Each objAsset As Asset In argArray
            If objAsset.ShortName.Equals(argAsset.ShortName) Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region
End Class
