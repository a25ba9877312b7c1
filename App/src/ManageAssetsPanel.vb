' Gives the asset-management panel its links, each of which opens an asset form inside the main
' window, and builds a chart of total asset value over the last 90 days. Most link handlers create
' a form and pass it to FrmMain.ShowChild, reached through the MDI parent of the form that hosts
' this panel. AddManageAsset and SellAsset read an asset class number from the clicked LinkLabel's
' Tag and choose a form by that class's AssetClassType. LoadChart adds up each asset's value day
' by day in a Hashtable, sorts the days and binds the resulting DatePoint list to chrtAssetValues.
#Region " Imports "
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Resources
Imports ManageInvest.Resources
Imports DravoTec.WinForms
#End Region

Public Class ManageAssetsPanel


    ''' <summary>
    ''' Unlike the other links, this one shows a panel inside the host form, which must be a
    ''' FrmMainMenu, through ShowTopic rather than opening an MDI child.
    ''' </summary>
    Private Sub lnkFinAssetUtilities_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim frm As FrmMainMenu
        frm = Me.FindForm
        Dim FinancialAssetUtilitiesPanel As New FinancialAssetUtilitiesPanel
        frm.ShowTopic(FinancialAssetUtilitiesPanel)
    End Sub

    ''' <summary>
    ''' The host form's MdiParent must be a FrmMain, or the CType cast throws before the child form
    ''' is shown.
    ''' </summary>
    Private Sub lnkRevaluations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRevaluations.LinkClicked
        Dim frm As New FrmAssetRevaluation
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(frm)
    End Sub

    Private Sub lnkDepreciation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDepreciation.LinkClicked
        Dim frm As New FrmProcessDepreciation
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(frm)
    End Sub

    Private Sub lnkBonusUnits_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBonusUnits.LinkClicked
        Dim frm As New FrmBonusUnits
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(frm)
    End Sub

    Private Sub lnkScripForScripRollover_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkScripForScripRollover.LinkClicked
        Dim frm As New FrmScripForScrip
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(frm)
    End Sub

    Private Sub lnkSplit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSplit.LinkClicked
        Dim frm As New FrmSplitConsolidation
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(frm)
    End Sub

    Private Sub lnkCapitalReturn_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCapitalReturn.LinkClicked
        Dim frm As New FrmCapitalReturn
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(frm)
    End Sub

    Private Sub ManageAssetsPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PopulatePanels()

    End Sub

    ''' <summary>
    ''' Its signature matches LinkLabel.LinkClicked, so it can serve as a click handler for any link
    ''' whose Tag holds an asset class number, which is used both for the lookup and as the form's
    ''' AssetClassNumber.
    ''' </summary>
    Public Sub AddManageAsset(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim AssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(CType(sender, Windows.Forms.LinkLabel).Tag)
        Dim strAssetClassNumber As String = CType(sender, Windows.Forms.LinkLabel).Tag
        Dim frmMain As FrmMain = CType(Me.FindForm.MdiParent, FrmMain)
        Select Case AssetClass.AssetClassType
            ' A Cash class opens nothing, and any type not listed here also falls through without
            ' effect.
            Case AssetClassType.Cash
            Case AssetClassType.DerivativeFinancial
                Dim frmAddManageFinancialDerivative As New FrmAddManageFinancialDerivative
                frmAddManageFinancialDerivative.AssetClassNumber = strAssetClassNumber
                frmMain.ShowChild(frmAddManageFinancialDerivative)
            Case AssetClassType.Physical
                Dim frmAddManagePhysicalStandard As New FrmAddManagePhysicalStandard
                frmAddManagePhysicalStandard.AssetClassNumber = strAssetClassNumber
                frmMain.ShowChild(frmAddManagePhysicalStandard)
            Case AssetClassType.StandardFinancial
                Dim frmAddManageFinancialStandard As New FrmAddManageFinancialStandard
                frmAddManageFinancialStandard.AssetClassNumber = strAssetClassNumber
                frmMain.ShowChild(frmAddManageFinancialStandard)
        End Select
    End Sub

    ''' <summary>
    ''' Looks up the asset class from the Tag the same way AddManageAsset does, but only
    ''' StandardFinancial opens a sell form; derivative and physical classes just show a message
    ''' box.
    ''' </summary>
    Public Sub SellAsset(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim AssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(CType(sender, Windows.Forms.LinkLabel).Tag)
        Dim strAssetClassNumber As String = CType(sender, Windows.Forms.LinkLabel).Tag
        Dim frmMain As FrmMain = CType(Me.FindForm.MdiParent, FrmMain)
        Select Case AssetClass.AssetClassType
            Case AssetClassType.Cash
            Case AssetClassType.DerivativeFinancial
                MessageBox.Show("not implemented")
            Case AssetClassType.Physical
                MessageBox.Show("not implemented")
            Case AssetClassType.StandardFinancial
                Dim frmSellFinancialStandard As New FrmSellFinancialStandard()
                frmSellFinancialStandard.AssetClassNumber = strAssetClassNumber
                frmMain.ShowChild(frmSellFinancialStandard)
        End Select
    End Sub

    ''' <summary>
    ''' Holds one chart point: a day and the summed asset value LoadChart computed for it.
    ''' </summary>
    Public Class DatePoint
        Private dteDate As Date
        Private decValue As Decimal

        Public Property [Date]() As Date
            Get
                Return dteDate
            End Get
            Set(ByVal value As Date)
                dteDate = value
            End Set
        End Property

        Public Property Value() As Decimal
            Get
                Return decValue
            End Get
            Set(ByVal value As Decimal)
                decValue = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Steps one day at a time from 90 days ago up to yesterday, summing every asset's value for
    ''' each day, then binds the sorted points to the chart.
    ''' </summary>
    Private Sub LoadChart()
        Dim EndDate As DateTime
        Dim dteIterationDate As Date

        ' With today counted as day 100, the start is day 10 and the loop below runs while the
        ' date is before today, so days 10 through 99 are covered and today is left out.
        Dim TimeSpanForChart As New TimeSpan(90, 0, 0, 0)

        Dim StartDateForChart As Date = Today.Subtract(TimeSpanForChart)

        EndDate = Date.Today
        dteIterationDate = StartDateForChart.Date


        Dim hshValues As New Hashtable()

        Dim SystemTimeSpan As TimeSpan
        Dim objLoadTimes As New System.Text.StringBuilder

        objLoadTimes.Append("Started : " & Now.ToLongTimeString & vbNewLine & vbNewLine)

        Dim dteOldStartAssemble As Date = Now
        Do While dteIterationDate < EndDate

            ' Non-cash assets add to a day only when GetRevaluation returns something for that
            ' date. Financial assets multiply NewValue by the asset's indexed value for the day,
            ' so a NewValue of 2.50 and an indexed value of 400 add 1000.
            For Each Asset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                If Not TypeOf Asset Is Cash Then
                    Dim dtesRevaluation As Revaluation = Asset.RevaluationCollection.GetRevaluation(dteIterationDate)
                    If Not dtesRevaluation Is Nothing Then
                        ' The first asset with a value for a day creates that day's key, and later
                        ' assets add to it.
                        If Not hshValues.ContainsKey(dteIterationDate) Then
                            If TypeOf Asset Is FinancialBase Then
                                hshValues.Add(dteIterationDate, dtesRevaluation.NewValue * CType(Asset, FinancialBase)(dteIterationDate))
                            Else
                                hshValues.Add(dteIterationDate, dtesRevaluation.NewValue)
                            End If
                        Else
                            If TypeOf Asset Is FinancialBase Then
                                hshValues.Item(dteIterationDate) = CDec(hshValues.Item(dteIterationDate)) + (dtesRevaluation.NewValue * CType(Asset, FinancialBase)(dteIterationDate))
                            Else
                                hshValues.Item(dteIterationDate) = CDec(hshValues.Item(dteIterationDate)) + (dtesRevaluation.NewValue)
                            End If
                        End If
                    End If
                Else
                    ' For a missing day, Hashtable.Item returns Nothing and CDec(Nothing) is 0, so
                    ' cash creates the day's entry through the setter as well as adding to an
                    ' existing one.
                    hshValues.Item(dteIterationDate) = CDec(hshValues.Item(dteIterationDate)) + CType(Asset, Cash).GetValueOn(dteIterationDate).NewValue
                End If
            Next

            dteIterationDate = dteIterationDate.AddDays(1)
        Loop

        ' Measures only the daily summing loop and adds its duration to the timing text.
        Dim dteOldEndAssemble As Date = Now
        SystemTimeSpan = dteOldEndAssemble.Subtract(dteOldStartAssemble)

        objLoadTimes.Append("Time taken to assemble:" & SystemTimeSpan.Milliseconds & " miliseconds (" & SystemTimeSpan.Seconds & " seconds)" & vbNewLine & vbNewLine)

        Dim alsValueList As New ArrayList
        ' A Hashtable keeps no order, so the keys are copied and sorted to put the points in date
        ' order. Days that no asset valued have no key and produce no point, not a zero.
        Dim alsKeyList As New ArrayList(hshValues.Keys)
        alsKeyList.Sort()

        For Each dteDate As Date In alsKeyList
            Dim dtpPoint As New DatePoint

            dtpPoint.Date = dteDate
            dtpPoint.Value = CType(hshValues(dteDate), Decimal)

            alsValueList.Add(dtpPoint)
        Next

        ' When there are no points, the chart's data is cleared rather than bound to an empty
        ' array, so no stale series stays on screen.
        If alsValueList.Count > 0 Then
            chrtAssetValues.DataSource = New DravoTec.WinForms.DataProviders.ListProvider(alsValueList.ToArray)
        Else
            chrtAssetValues.Data.Clear()
        End If

        ' This second interval runs from the end of summing to now, so it covers building the
        ' point list and binding the chart.
        Dim dteEndDraw As Date = Now
        SystemTimeSpan = dteEndDraw.Subtract(dteOldEndAssemble)

        objLoadTimes.Append("Time taken to draw:" & SystemTimeSpan.Milliseconds & " miliseconds (" & SystemTimeSpan.Seconds & " seconds)" & vbNewLine & vbNewLine & "Finished: " & Now.ToLongTimeString)

    End Sub

End Class
