''' <summary>
''' Sets up the depreciation schedule of a physical asset (the asset form's "depreciation schedule"
''' link). Items are added to or removed from a working list; Save writes the list into the asset's
''' DepreciationSchedule and hands the asset back through
''' CurrentPhysicalAssetDepreciationScheduleGotUpdated. Cancel leaves the asset as it was.
''' </summary>
Public Class FrmAddManageDepreciationSchedule

    Public Event CurrentPhysicalAssetDepreciationScheduleGotUpdated(ByRef ArgsPhysicalAsset As PhysicalAsset)

    Private objAsset As PhysicalAsset
    ''' <summary>
    ''' The items as edited on this screen; the asset's schedule is changed only by Save.
    ''' </summary>
    Private colItems As ArrayList

    Public Sub New(ByVal ArgsPhysicalAsset As PhysicalAsset)
        MyBase.New()
        InitializeComponent()
        objAsset = ArgsPhysicalAsset
        colItems = New ArrayList(objAsset.DepreciationSchedule.Items)
    End Sub

    Private Sub FrmAddManageDepreciationSchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblAsset.Text = "Depreciation schedule for " & objAsset.ShortName
        cmbMethod.Items.Clear()
        cmbMethod.Items.Add("Prime Cost")
        cmbMethod.Items.Add("Diminishing Value")
        ClearItemFields()
        ShowItems()
    End Sub

    Private Sub ShowItems()
        lstItems.Items.Clear()
        For Each objItem As DepreciationItem In colItems
            lstItems.Items.Add(objItem)
        Next
    End Sub

    Private Sub ClearItemFields()
        txtDescription.Text = ""
        cbxCost.DecimalValue = 0
        cbxOpeningAdjustableValue.DecimalValue = 0
        cbxSalvageValue.DecimalValue = 0
        dtxEffectiveLife.Text = "0"
        dtxRate.Text = "0"
        dtxNonTaxableUse.Text = "0"
        cmbMethod.SelectedIndex = 0
        ' Items are ready for use when the asset is, unless the user says otherwise.
        dctReadyForUse.DateValue = objAsset.DateBuilt
    End Sub

    ''' <summary>
    ''' Selecting an item shows its values, so a similar item can be added from them.
    ''' </summary>
    Private Sub lstItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged
        If lstItems.SelectedItem Is Nothing Then Exit Sub
        With CType(lstItems.SelectedItem, DepreciationItem)
            txtDescription.Text = .Description
            cbxCost.DecimalValue = .Cost
            cbxOpeningAdjustableValue.DecimalValue = .OpeningAdjustableValue
            cbxSalvageValue.DecimalValue = .SalvageValue
            dtxEffectiveLife.Text = .EffectiveLifeInYears.ToString
            dtxRate.Text = .PercentageRate.ToString
            dtxNonTaxableUse.Text = .PercentageNonTaxableUse.ToString
            cmbMethod.SelectedItem = .DepreciationTypeString
            dctReadyForUse.DateValue = .ReadyForUseDate
        End With
    End Sub

    Private Function ValidateItem() As Boolean
        If txtDescription.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a description for this item.", "No description", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescription.Focus()
            Return False
        ElseIf cbxCost.DecimalValue <= 0 Then
            MessageBox.Show("Please enter the cost of this item.", "No cost", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxCost.Focus()
            Return False
        ElseIf CDec(dtxEffectiveLife.Text) <= 0 Then
            MessageBox.Show("Please enter the effective life of this item in years.", "No effective life", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtxEffectiveLife.Focus()
            Return False
        ElseIf CDec(dtxRate.Text) <= 0 Then
            MessageBox.Show("Please enter the depreciation rate of this item.", "No rate", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtxRate.Focus()
            Return False
        ElseIf CDec(dtxNonTaxableUse.Text) < 0 OrElse CDec(dtxNonTaxableUse.Text) > 100 Then
            MessageBox.Show("The non-taxable use must be between 0 and 100 percent.", "Invalid percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtxNonTaxableUse.Focus()
            Return False
        ElseIf dctReadyForUse.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter the date this item was ready for use.", "No date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        If Not ValidateItem() Then Exit Sub
        Dim objItem As New DepreciationItem(objAsset)
        With objItem
            .Description = txtDescription.Text.Trim
            .Name = .Description
            .Cost = cbxCost.DecimalValue
            ' Without an opening adjustable value the item starts from its cost.
            If cbxOpeningAdjustableValue.DecimalValue = 0 Then
                .OpeningAdjustableValue = cbxCost.DecimalValue
            Else
                .OpeningAdjustableValue = cbxOpeningAdjustableValue.DecimalValue
            End If
            .SalvageValue = cbxSalvageValue.DecimalValue
            .EffectiveLifeInYears = CDec(dtxEffectiveLife.Text)
            .PercentageRate = CDec(dtxRate.Text)
            .PercentageNonTaxableUse = CDec(dtxNonTaxableUse.Text)
            .DepreciationTypeString = CStr(cmbMethod.SelectedItem)
            .ReadyForUseDate = dctReadyForUse.DateValue
        End With
        colItems.Add(objItem)
        ShowItems()
        ClearItemFields()
    End Sub

    Private Sub btnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveItem.Click
        If lstItems.SelectedItem Is Nothing Then
            MessageBox.Show("Please select the item to remove and try again.", "No item selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim objItem As DepreciationItem = CType(lstItems.SelectedItem, DepreciationItem)
        If objItem.DepreciationRecords.Records.Count > 0 Then
            MessageBox.Show(objItem.Description & " has already been depreciated and cannot be removed.", "Item depreciated", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        colItems.Remove(objItem)
        ShowItems()
        ClearItemFields()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim colSaved As New ArrayList(objAsset.DepreciationSchedule.Items)
        For Each objItem As DepreciationItem In colSaved
            If Not colItems.Contains(objItem) Then objAsset.DepreciationSchedule.Remove(objItem)
        Next
        For Each objItem As DepreciationItem In colItems
            If Not colSaved.Contains(objItem) Then objAsset.DepreciationSchedule.Add(objItem)
        Next
        RaiseEvent CurrentPhysicalAssetDepreciationScheduleGotUpdated(objAsset)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
