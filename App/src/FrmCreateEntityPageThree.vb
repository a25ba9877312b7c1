''' <summary>
''' Lets the user set up the asset allocation categories of the entity being created, as one page of
''' a wizard. On load it reads default category names from a CSV file picked by culture and entity
''' type, sorts them, and stacks one setup row per name in a panel at 26-pixel steps. Adding or
''' removing a row restacks the rows, and any change to a row's percentage recomputes the total.
''' Next validates every row, then replaces the entity's allocation table with the rows' names and
''' percentages before handing control to the wizard controller, while Back and Cancel go straight
''' to it.
''' </summary>
Public Class FrmCreateEntityPageThree

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub LoadUnits()
        ' Clearing first keeps a repeated load from stacking a second set of rows on the first.
        pnlUnits.Controls.Clear()
        ' populate list
        Dim lstPlannedAlloc As New List(Of AssetAllocationUnit)
        Dim y As Integer = 0

        Dim strFile As String
        ' When the culture has no folder of its own, the file is read from the "default" folder
        ' under the same entity type subfolder instead.
        If Controller.CultureHasDirectory(GlobalValues.CurrentEntity.CultureInfo) Then
            strFile = ManageInvestRegistry.FilesPath & "\" & GlobalValues.CurrentEntity.CultureInfo.ToString & "\" & GlobalValues.CurrentEntity.EntityType & "\defaultallocationcategories.csv"
        Else
            strFile = ManageInvestRegistry.FilesPath & "\default\" & GlobalValues.CurrentEntity.EntityType & "\defaultallocationcategories.csv"
        End If
        Dim arrAsset As System.Collections.ArrayList = CSVLoader.LoadCSVFile(strFile, "#")
        For Each stringA As String In arrAsset

            Dim arrAssetAllocationDetails As New ArrayList(stringA.Split(",".ToCharArray))
            ' Only the first comma-separated field of each line is used, as the category name; the
            ' 0 percentage is not carried into the row, which gets only the name.
            lstPlannedAlloc.Add(New AssetAllocationUnit(CStr(arrAssetAllocationDetails(0)), 0))

        Next
        ' sort the list
        lstPlannedAlloc.Sort(AddressOf CompareAssetAllocation)
        For Each objAssetAllocationUnit As AssetAllocationUnit In lstPlannedAlloc
            Dim newAlloc As New AssetAllocationCategorySetup
            newAlloc.OriginalAllocationUnitName = objAssetAllocationUnit.Name
            newAlloc.Location = New Point(0, y)
            ' The row itself is stored in its Remove link's Tag so that RemoveClicked can find the
            ' row to drop from the sender alone.
            newAlloc.lnkRemove.Tag = newAlloc
            AddHandler newAlloc.lnkRemove.LinkClicked, AddressOf RemoveClicked
            AddHandler newAlloc.dtxPlannedAllocation.TextChanged, AddressOf AmountChangeHandler
            pnlUnits.Controls.Add(newAlloc)
            y += 26
        Next

    End Sub
    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal value As WizardController)
            objWizardController = value
        End Set
    End Property

    Private objWizardController As WizardController

    ''' <summary>
    ''' Culture-sensitive string comparison, so the default categories appear alphabetically by
    ''' name.
    ''' </summary>
    Public Shared Function CompareAssetAllocation(ByVal x As AssetAllocationUnit, ByVal y As AssetAllocationUnit) As Integer
        Return x.Name.CompareTo(y.Name)
    End Function

    ''' <summary>
    ''' Checks rows in panel order and stops at the first problem found. A negative percentage is
    ''' allowed if the user confirms it. Names count as duplicates after trimming and upper-casing,
    ''' so "Bonds" and " bonds " clash. CDec throws if a percentage or the total is not numeric
    ''' text.
    ''' </summary>
    Private Function ValidateInformation() As Boolean
        Dim arrNames As New ArrayList
        For Each objctrl As AssetAllocationCategorySetup In pnlUnits.Controls


            If objctrl.txtAllocationUnitName.Text.Trim.Length = 0 Then
                MessageBox.Show("There are one or more Asset Allocation Units with a no name entered." & ControlChars.NewLine & _
                                ControlChars.NewLine & "Please enter a name for each Asset Allocation Unit.", _
                                "Blank Name(s).", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If CDec(objctrl.dtxPlannedAllocation.Text) < 0 Then
                If MessageBox.Show(objctrl.txtAllocationUnitName.Text & " has a negative planned percentage." & ControlChars.NewLine & _
                                       ControlChars.NewLine & "Are you sure you would like to have a negative exposure to this assey allocation category?", _
                                       "Negative planned allocation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Return False
                End If

            End If

            If arrNames.Contains(objctrl.txtAllocationUnitName.Text.Trim.ToUpper) Then
                MessageBox.Show("One or more Asset Allocation Units have been given the same name." & ControlChars.NewLine & _
                                ControlChars.NewLine & "Each Asset Allocation Unit must have a unique name.", _
                                "Duplicate Name.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            arrNames.Add(objctrl.txtAllocationUnitName.Text.Trim.ToUpper)
        Next

        ' A total of 0 means no plan is set and passes; otherwise it must be exactly 100, so rows
        ' of 60 and 40 pass but 60 and 30 are rejected.
        If CDec(dtxTotalAllocation.Text) <> 0 Then
            If CDec(dtxTotalAllocation.Text) <> 100 Then
                MessageBox.Show("Please ensure that the total planned allocation is either 0% or 100%", _
                                    "Invalid total allocation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        End If
        Return True
    End Function


    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim newAlloc As New AssetAllocationCategorySetup
        newAlloc.OriginalAllocationUnitName = ""
        ' A new row goes below the existing ones at count × 26; AdjustDisplay then restacks all
        ' rows the same way.
        newAlloc.Location = New Point(0, pnlUnits.Controls.Count * 26)
        newAlloc.lnkRemove.Tag = newAlloc
        AddHandler newAlloc.lnkRemove.LinkClicked, AddressOf RemoveClicked
        AddHandler newAlloc.dtxPlannedAllocation.TextChanged, AddressOf AmountChangeHandler
        pnlUnits.Controls.Add(newAlloc)
        AdjustDisplay()
    End Sub

    Private Sub RemoveClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim senderLink As LinkLabel = CType(sender, LinkLabel)
        Dim AllocUnit As AssetAllocationCategorySetup = CType(senderLink.Tag, AssetAllocationCategorySetup)
        ' The prompt uses the original name, which is empty for rows added with Add New.
        Dim strUnitName As String = AllocUnit.OriginalAllocationUnitName

        If MessageBox.Show("Are you sure you want to remove " & strUnitName & "?", "Remove?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            pnlUnits.Controls.Remove(AllocUnit)
            ' Disposal is deferred through BeginInvoke because this runs inside a click event
            ' raised by a control within the row being disposed.
            Me.BeginInvoke(New MethodInvoker(AddressOf AllocUnit.Dispose))
            AdjustDisplay()
            ' The removed row's percentage must drop out of the total, since no text change fires
            ' for it.
            UpdateTotal()
        End If

    End Sub


    ''' <summary>
    ''' i starts at 0, so rows are restacked from the top in panel order with 26-pixel spacing,
    ''' closing any gap left by a removal.
    ''' </summary>
    Private Sub AdjustDisplay()
        Dim i As Integer
        For Each objctrl As AssetAllocationCategorySetup In pnlUnits.Controls
            objctrl.Location = New Point(0, i * 26)
            i += 1
        Next

    End Sub

    Private Sub SetChanges()
        ' A fresh table replaces the old one, so entries saved on an earlier pass through this
        ' page (after Back, then Next) do not pile up. Names are stored untrimmed, even though
        ' validation compared trimmed names.
        GlobalValues.CurrentEntity.AssetAllocationTable = New AssetAllocationTable
        For Each objctrl As AssetAllocationCategorySetup In pnlUnits.Controls
            Dim objAssetAllocationUnit As New AssetAllocationUnit(objctrl.txtAllocationUnitName.Text, 0)
            objAssetAllocationUnit.PlannedPercentage = CDec(objctrl.dtxPlannedAllocation.Text)
            GlobalValues.CurrentEntity.AssetAllocationTable.Add(objAssetAllocationUnit)
            Application.DoEvents()
        Next
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Saving happens only after validation passes, and before the wizard moves on, so the next
        ' page sees the new table.
        If ValidateInformation() Then
            SetChanges()
            WizardController.Next(Me)
        End If
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        WizardController.Back(Me)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        WizardController.Cancel(Me)
    End Sub

#Region " AmountChangedHandler "

    Private Sub FrmCreateEntityPageThree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "CreatingaNewEntity.htm")
        LoadUnits()
    End Sub

    Private Sub AmountChangeHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateTotal()
    End Sub

    ''' <summary>
    ''' The total is rebuilt from every row on each call rather than adjusted by the changed amount,
    ''' so removals and edits give the same result.
    ''' </summary>
    Private Sub UpdateTotal()
        Dim dcmTotalAllocation As Decimal
        For Each objctrl As AssetAllocationCategorySetup In pnlUnits.Controls
            dcmTotalAllocation += CDec(objctrl.dtxPlannedAllocation.Text)
        Next
        dtxTotalAllocation.Text = CStr(dcmTotalAllocation)
    End Sub

#End Region


End Class
