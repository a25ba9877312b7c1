''' <summary>
''' Hosts a navigation panel whose link handlers open forms as MDI children of the main window, plus
''' a chart comparing planned and actual allocation shares. LoadChart rebuilds the chart from the
''' current entity and runs on load and whenever a display radio button becomes checked. For asset
''' allocation, it merges categories that have targets with held categories lacking targets. It
''' turns each category into an AllocationObject holding fractional shares, and these objects are
''' the chart's data source.
''' </summary>
Public Class TargetAllocationsPanel

    Private Sub lnkBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    CType(Me.FindForm(), FrmMainMenu).ShowTopic(New FrontPanel())
  End Sub

  Private Sub lnkDefineTargetAllocations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDefineTargetAllocations.LinkClicked
    Dim frm As New FrmDefineTarget()
    ' The panel's form must be an MDI child of an FrmMain, or this cast fails; each click creates
    ' a new form instance.
    CType(Me.FindForm().MdiParent, FrmMain).ShowChild(frm)
  End Sub

  Private Sub lnkGICSTragets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGICSTragets.LinkClicked
    Dim frm As New FrmGICSTarget()
    CType(Me.FindForm().MdiParent, FrmMain).ShowChild(frm)
  End Sub

  Private Sub lnkMinutesOfMeetings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMinutesOfMeetings.LinkClicked
    Dim frmMinutes As New FrmMinutes
    CType(Me.FindForm().MdiParent, FrmMain).ShowChild(frmMinutes)
  End Sub

  Private Sub lnkCalendar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCalendar.LinkClicked
    Dim frmC As New FrmCalendar
    CType(Me.FindForm().MdiParent, FrmMain).ShowChild(frmC)
  End Sub

  Public Class AllocationObject
    ''' <summary>
    ''' Values are fractions, not percents, when built by LoadChart: 0.25 means 25%.
    ''' </summary>
    Private strName As String
    Private decPlanned As Decimal
    Private decActual As Decimal

    Public Property Name() As String
      Get
        Return strName
      End Get
      Set(ByVal Value As String)
        strName = Value
      End Set
    End Property

    Public Property Planned() As Decimal
      Get
        Return decPlanned
      End Get
      Set(ByVal Value As Decimal)
        decPlanned = Value
      End Set
    End Property

    Public Property Actual() As Decimal
      Get
        Return decActual
      End Get
      Set(ByVal Value As Decimal)
        decActual = Value
      End Set
    End Property

    Public Sub New(ByVal argName As String, ByVal argPlanned As Decimal, ByVal argActual As Decimal)
      Name = argName
      Planned = argPlanned
      Actual = argActual
    End Sub
  End Class

  Private Sub LoadChart()
    ' Clearing first means a reload that exits early leaves an empty chart, not stale data.
    chrtPlannedvsActual.Data.Clear()
    chrtPlannedvsActual.Data.Series = 2
    ' This runs on every reload, even when the chart ends up hidden.
    For Each equity As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
      equity.RevaluationCollection.AssetID = equity.ID
    Next

    If radNothing.Checked Then
      chrtPlannedvsActual.Visible = False
    Else
      chrtPlannedvsActual.Visible = True
      If radAssetAlloc.Checked Then
        ' Maps each held category name to its value; the values are summed into decTotal, which
        ' divides each category's value.
        Dim htActuals As Hashtable = GlobalValues.CurrentEntity(Today)
        Dim decTotal As Decimal = 0
        For Each key As String In htActuals.Keys
          decTotal += htActuals.Item(key)
        Next

        Dim arrChartItems As New ArrayList
        Dim arrChartedCategories As New ArrayList
        For Each strItem As String In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Keys
          Dim strName As String
          strName = strItem

          Dim decPlanned As Decimal
          ' A stored target of 25 becomes 0.25, matching the percent axis capped at 1.
          decPlanned = GlobalValues.CurrentEntity.AssetAllocationTable.GetUnit(strItem).PlannedPercentage / 100
          Dim decActual As Decimal
          If decTotal <> 0 Then
            ' A category worth 30 out of a 120 total gives 0.25. A targeted category absent from
            ' the holdings reads as Nothing, which converts to 0.
            decActual = htActuals.Item(strItem) / decTotal
          Else
            decActual = 0
          End If

          ' Categories with neither a target nor a holding are not charted.
          If decPlanned > 0 OrElse decActual > 0 Then
            Dim objAll As New AllocationObject(strName, decPlanned, decActual)
            arrChartItems.Add(objAll)
            arrChartedCategories.Add(strItem)
          End If
        Next

        ' Holdings whose category has no target entry are still charted, with a planned share of
        ' 0. arrChartedCategories holds the names already added, so none appears twice.
        Dim arrUntargetedCategories As New ArrayList
        For Each s As String In htActuals.Keys
          If Not arrChartedCategories.Contains(s) Then
            arrUntargetedCategories.Add(s)
          End If
        Next

        For Each strItem As String In arrUntargetedCategories
          Dim strName As String
          strName = strItem

          Dim decActual As Decimal
          Dim decPlanned As Decimal = 0
          ' A zero total, such as no holdings, yields 0 instead of dividing by zero.
          If decTotal <> 0 Then
            decActual = htActuals.Item(strItem) / decTotal
          Else
            decActual = 0
          End If

          If decPlanned > 0 OrElse decActual > 0 Then
            Dim objAll As New AllocationObject(strName, decPlanned, decActual)
            arrChartItems.Add(objAll)
            arrChartedCategories.Add(strItem)
          End If
        Next

        ' With nothing charted, the legend would be empty, so it is hidden.
        If arrChartedCategories.Count = 0 Then
          chrtPlannedvsActual.LegendBox.Visible = False
        Else
          chrtPlannedvsActual.LegendBox.Visible = True
        End If

        If arrChartItems.Count = 0 Then
          ' Leaving here also skips the axis formatting below.
          Exit Sub
        End If

        ' The provider exposes each AllocationObject's properties to the chart as one data row.
        Dim dataArray As New DravoTec.WinForms.DataProviders.ListProvider(arrChartItems.ToArray)
        chrtPlannedvsActual.DataSource = dataArray
      ElseIf radGICS.Checked Then

      End If
      ' The shares are fractions, so percent format shows 0.25 as 25%, and a maximum of 1 caps the
      ' axis at 100%.
      chrtPlannedvsActual.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Percent
      chrtPlannedvsActual.AxisY.Max = 1
    End If

  End Sub

  Private Sub TargetAllocationsPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    LoadChart()
  End Sub

  Private Sub radAssetAlloc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAssetAlloc.CheckedChanged
    ' CheckedChanged also fires on the button being unchecked; this test makes a switch reload
    ' only once, from the newly checked button.
    If radAssetAlloc.Checked = True Then LoadChart()
  End Sub

  Private Sub radGICS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radGICS.CheckedChanged
    If radGICS.Checked = True Then LoadChart()
  End Sub

  Private Sub radNothing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNothing.CheckedChanged
    If radNothing.Checked = True Then LoadChart()
  End Sub
End Class
