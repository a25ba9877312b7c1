' Lets the user set a target percentage and tolerance for each asset allocation category of the
' current entity, and shows the targets as a pie or doughnut chart. On load, GetAssetCategories
' puts one TargetLine row per category into pnlAssetCategory, in sorted order, and adds a final
' read-only "Total" row; UpdateTotal keeps that last row equal to the sum of the others.
' ValidateInformation, GetTotalPercentage and UpdateTotal all depend on this layout: category rows
' first, Total row last. FormState holds a snapshot of the panel from Utilities.ControlState, and
' the exit button compares it with the current state to decide whether to offer a save.
' SaveChanges writes the rows back to the allocation table, persists through Controller, rebuilds
' the chart and retakes the snapshot.
Imports System
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Printing


Partial Public Class FrmDefineTarget

    Inherits System.Windows.Forms.Form

    ' Declare Constants

    ' Declare Variables
    Dim enuMode As FormMode

    ' Declare Properties
    Private StrFormState As String

    ''' <summary>
    ''' Exposes the tree node held in NdSelectedNode; the form's own code neither reads nor writes
    ''' it.
    ''' </summary>
    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Snapshot of the category panel taken at load and after each successful save; Nothing means
    ''' the exit button will not check for unsaved changes.
    ''' </summary>
    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    Private NdSelectedNode As TreeNode

#Region "Form Events Handlers"
    ''' <summary>
    ''' The order of steps matters: rows must exist before UpdateTotal can fill the Total row, and
    ''' the snapshot is taken after the total is filled, so an untouched form matches its baseline.
    ''' Setting cboGraphType last raises SelectedIndexChanged, which applies the 3D pie settings and
    ''' turns LabelsInside back on after GetAssetCategories turned it off.
    ''' </summary>
    Private Sub FrmDefineTarget_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '-------------------------------------------------------------------
        ' PURPOSE: Assets Load
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        Utilities.CascadeHelp(Me, "DefineTargetAllocations.htm")

        Dim NewUnit As AssetAllocationUnit

        NewUnit = CurrentEntity.AssetAllocationTable.GetUnit("Cash")
        Chart1.Data.Clear()

        GetAssetCategories()
        UpdateTotal()

        FormState = Utilities.ControlState(pnlAssetCategory)
        cboGraphType.SelectedItem = "3D Pie"

    End Sub

    Private Sub ShowAssetClass(ByVal argAssetClass As AssetClass)

        '-------------------------------------------------------------------
        ' PURPOSE: Show Asset Classes 
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        argAssetClass = Nothing

    End Sub

    ''' <summary>
    ''' Runs only when ValidateInformation passes; otherwise the message has already been shown and
    ''' nothing is written. Each row's label text is used as the key to find its
    ''' AssetAllocationUnit, and the textbox strings are converted implicitly when assigned to the
    ''' planned percentage and tolerance.
    ''' </summary>
    Private Sub SaveChanges()

        '-------------------------------------------------------------------
        ' PURPOSE: Save Changes to Assets
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        Dim ObjAssetAllocationUnit As AssetAllocationUnit
        Dim ObjCtl As TargetLine
        Dim ObjAssetCateg As AssetAllocationUnit
        Dim intSeries As Integer
        Dim XAxis As DravoTec.WinForms.Axis

        'validations
        If ValidateInformation() = True Then
            ' The loop variable is typed TargetLine, so every control in the panel must be a
            ' TargetLine; the Total row is included in the loop as well.
            For Each ObjCtl In pnlAssetCategory.Controls
                ObjAssetCateg = CurrentEntity.AssetAllocationTable.GetUnit(ObjCtl.lblCategory.Text)
                If Not (ObjAssetCateg Is Nothing) Then
                    ObjAssetCateg.PlannedPercentage = ObjCtl.dtxPercentage.Text
                    ObjAssetCateg.PlannedTolerance = ObjCtl.dtxTolerance.Text
                End If
                CurrentEntity.AssetAllocationTable.UpdateUnit(ObjAssetCateg)
            Next

            ' Persists the entity only after every row has been copied into the allocation table.
            Controller.SaveCurrentEntity(False)

            Chart1.Data.Clear()
            Chart1.LegendBox.Visible = True
            Chart1.LegendBox.Dock = DravoTec.WinForms.DockArea.Right
            Chart1.Data.Series = 1
            ' Points is sized to every unit, but only units with a positive planned percentage are
            ' plotted. intSeries starts at 0 and packs those units into consecutive slots: with
            ' Bonds 40, Cash 0 and Stocks 60, Bonds goes to index 0 and Stocks to index 1.
            Chart1.Data.Points = CurrentEntity.AssetAllocationTable.FullTable.Values.Count


            For Each ObjAssetAllocationUnit In CurrentEntity.AssetAllocationTable.FullTable.Values
                If ObjAssetAllocationUnit.PlannedPercentage > 0 Then

                    Chart1.Data.Y(0, intSeries) = ObjAssetAllocationUnit.PlannedPercentage

                    Chart1.Data.Labels(intSeries) = ObjAssetAllocationUnit.Name
                    XAxis = Chart1.AxisX
                    XAxis.Labels(intSeries) = ObjAssetAllocationUnit.Name

                    intSeries += 1
                End If
            Next


            Chart1.AllSeries.PointLabels.Visible = True

            'update the data control
            FormState = Utilities.ControlState(pnlAssetCategory)
            MessageBox.Show("You have successfully saved the changes.", "Manage Invest", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        '-------------------------------------------------------------------
        ' PURPOSE: Save Target
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        SaveChanges()

    End Sub

    ''' <summary>
    ''' Each row must have a percentage and a tolerance between 0 and 100. The last row, the Total,
    ''' must also be exactly 100. Every entry has to parse as a decimal, because CDec raises an
    ''' exception on other text.
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        '-------------------------------------------------------------------
        ' PURPOSE: Validate Target Information 
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        Dim ObjCtl As TargetLine
        Dim NumTotalPercent As Decimal

        For Each ObjCtl In pnlAssetCategory.Controls
            'validations for planned percentage
            If CDec(ObjCtl.dtxPercentage.Text) < 0 Then
                MessageBox.Show("Planned percentage value cannot be less than 0.", "Manage Invest", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If CDec(ObjCtl.dtxPercentage.Text) > 100 Then
                MessageBox.Show("Planned percentage value cannot be more than 100.", "Manage Invest", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            'validations for target tolerance
            If CDec(ObjCtl.dtxTolerance.Text) < 0 Or CDec(ObjCtl.dtxTolerance.Text) > 100 Then
                MessageBox.Show("Tolerance value must be between 0 and 100.")
                Return False
            End If

            ' The last control is the Total row that UpdateTotal maintains, so its percentage is
            ' the sum of the category rows. For example, 40 + 55 gives 95, which fails with the
            ' "less than 100" message. A sum above 100 is caught earlier, by the per-row check
            ' above, so that message is the one shown.
            If ObjCtl.Equals(pnlAssetCategory.Controls(pnlAssetCategory.Controls.Count - 1)) Then
                NumTotalPercent = CDec(ObjCtl.dtxPercentage.Text)
                If NumTotalPercent < 0 Then
                    MessageBox.Show("Total should be more than 0. Please edit Asset Allocations accordingly .The data was not saved.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False

                ElseIf NumTotalPercent > 100 Then
                    MessageBox.Show("Total should not be more than 100. Please edit Asset Allocations accordingly .The data was not saved.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False

                ElseIf NumTotalPercent < 100 Then
                    MessageBox.Show("Total should not be less than 100. Please edit Asset Allocations accordingly.The data was not saved.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' Adds one plain Label per allocation unit, stacked 24 pixels apart according to how many
    ''' controls are already in the panel.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '-------------------------------------------------------------------
        ' PURPOSE: Add Event Handler 
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        Dim ObjAssetType As AssetAllocationUnit
        Dim AssetType As Label

        For Each ObjAssetType In CurrentEntity.AssetAllocationTable.FullTable.Values
            MessageBox.Show("Adding: " + ObjAssetType.Name)

            AssetType = New Label()
            AssetType.Text = ObjAssetType.Name
            AssetType.Location = New Point(0, (pnlAssetCategory.Controls.Count) * 24)
            pnlAssetCategory.Controls.Add(AssetType)
        Next

    End Sub

    ''' <summary>
    ''' Sets up the chart as a margin-free 3D pie that uses the entity's culture. It then builds the
    ''' panel rows and the chart data in one pass over the sorted units, and ends with the Total
    ''' row. The order of the category rows follows ArrayList.Sort, which relies on how
    ''' AssetAllocationUnit compares its instances.
    ''' </summary>
    Private Sub GetAssetCategories()

        '-------------------------------------------------------------------
        ' PURPOSE: Get Asset Categories
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        Const SetIndex As Integer = 0

        Dim ObjAssetType As AssetAllocationUnit
        Dim ObjAssetCateg As TargetLine
        Dim ArrList As ArrayList
        Dim IntRowCount As Integer = 0
        Dim Pie As DravoTec.WinForms.Galleries.Pie
        Dim IntPlanExists As Integer = 0
        Dim IntLoop As Integer = 0
        Dim TotalPercent As Decimal = 0
        Dim IntSeries As Integer = 0
        Dim XAxis As DravoTec.WinForms.Axis

        Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
        Chart1.View3D.Enabled = True
        Chart1.PlotAreaMargin.Top = 0
        Chart1.PlotAreaMargin.Right = 0
        Chart1.PlotAreaMargin.Bottom = 0
        Chart1.PlotAreaMargin.Left = 0
        Chart1.AllSeries.PointLabels.Visible = True

        Chart1.Culture = GlobalValues.CurrentEntity.CultureInfo
        Chart1.BackColor = System.Drawing.SystemColors.Control

        'hide legend
        Chart1.LegendBox.Visible = False

        Chart1.Data.Series = 1
        ' As in SaveChanges, Points counts every unit, while IntSeries counts only the units that
        ' are plotted.
        Chart1.Data.Points = CurrentEntity.AssetAllocationTable.FullTable.Values.Count
        TotalPercent = 0

        ' show label on right
        Chart1.LegendBox.Dock = DravoTec.WinForms.DockArea.Right

        ArrList = New ArrayList(CurrentEntity.AssetAllocationTable.FullTable.Values)
        ArrList.Sort()

        For Each ObjAssetType In ArrList

            ObjAssetCateg = New TargetLine
            ObjAssetCateg.lblCategory.Text = ObjAssetType.Name
            ObjAssetCateg.dtxPercentage.Text = ObjAssetType.PlannedPercentage
            ObjAssetCateg.dtxTolerance.Text = ObjAssetType.PlannedTolerance
            ' Rows are stacked 26 pixels apart according to the current control count. With three
            ' categories the rows sit at y = 0, 26 and 52, and the Total row at 78.
            ObjAssetCateg.Location = New Point(2, (pnlAssetCategory.Controls.Count * 26))

            pnlAssetCategory.Controls.Add(ObjAssetCateg)

            ' Raise the 'UpdateTotal' event handler when dtxPercentage's value changes
            AddHandler ObjAssetCateg.TargetChanged, AddressOf UpdateTotal

            ' Only positive targets become slices; zero-percent categories get a panel row but no
            ' chart point.
            If ObjAssetType.PlannedPercentage > 0 Then
                XAxis = Chart1.AxisX
                XAxis.Labels(IntSeries) = ObjAssetType.Name
                Chart1.Data.Y(0, IntSeries) = ObjAssetType.PlannedPercentage
                Chart1.Data.Labels(IntSeries) = ObjAssetType.Name
                IntSeries = IntSeries + 1
            End If
            ' The running sum decides whether the legend is shown; it does not fill the Total
            ' textbox, which UpdateTotal does after load.
            TotalPercent = TotalPercent + ObjAssetType.PlannedPercentage
        Next

        ' The Total row is the same control type with its tolerance hidden and its percentage
        ' read-only, so the user cannot type into it. It has no TargetChanged handler.
        ObjAssetCateg = New TargetLine
        ObjAssetCateg.dtxTolerance.Visible = False

        'Set total textbox to be bold (UI wise)
        ObjAssetCateg.dtxPercentage.Font = New Font(ObjAssetCateg.dtxPercentage.Font.FontFamily, 8, FontStyle.Bold)
        ObjAssetCateg.dtxPercentage.ReadOnly = True
        ObjAssetCateg.lblCategory.Text = "Total"

        ObjAssetCateg.lblCategory.Font = New Font(ObjAssetCateg.lblCategory.Font.FontFamily, 8, FontStyle.Bold)
        ObjAssetCateg.Location = New Point(2, (pnlAssetCategory.Controls.Count * 26))
        pnlAssetCategory.Controls.Add(ObjAssetCateg)

        ' With no positive targets there are no slices, so the legend is hidden.
        If (TotalPercent > 0) Then
            Chart1.LegendBox.Visible = True
        Else : Chart1.LegendBox.Visible = False : End If

        Chart1.AllSeries.PointLabels.Visible = True
        Chart1.AllSeries.PointLabels.Alignment = StringAlignment.Far

        Pie = Chart1.GalleryAttributes
        Pie.LabelsInside = False

        ' Makes the initial exploding mode match the checkbox, as the graph-type and checkbox
        ' handlers also do.
        If CkBxExplode.Checked = True Then
            Pie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.AllSlices
        Else
            Pie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.None
        End If

    End Sub

    ''' <summary>
    ''' Each of the four choices sets the 3D flag, the gallery, shadows and the exploding mode from
    ''' the checkbox. Only Doughnut sets a thickness, of 60. Any other selection text leaves the
    ''' chart unchanged, apart from the label settings after the Try.
    ''' </summary>
    Private Sub cboGraphType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGraphType.SelectedIndexChanged

        '-------------------------------------------------------------------
        ' PURPOSE: Changes Index of Selected Graph Type
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        Dim ObjPie As DravoTec.WinForms.Galleries.Pie

        ObjPie = Chart1.GalleryAttributes

        ' An exception raised while applying a choice is shown to the user with its full text, and
        ' the label settings below still run.
        Try

            'check what type of graph user wants
            If cboGraphType.SelectedItem.Equals("3D Pie") = True Then
                Chart1.View3D.Enabled = True
                Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
                ObjPie.Shadows = False

                If CkBxExplode.Checked = True Then
                    ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.AllSlices
                Else
                    ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.None
                End If

            ElseIf cboGraphType.SelectedItem.Equals("2D Pie") = True Then
                Chart1.View3D.Enabled = False
                Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
                ObjPie.Shadows = False

                If CkBxExplode.Checked = True Then
                    ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.AllSlices
                Else
                    ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.None
                End If

            ElseIf cboGraphType.SelectedItem.Equals("2D pie w/ Shadows") = True Then
                Chart1.View3D.Enabled = False
                Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
                ObjPie.Shadows = True

                If CkBxExplode.Checked = True Then
                    ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.AllSlices
                Else
                    ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.None
                End If

            ElseIf cboGraphType.SelectedItem.Equals("Doughnut") = True Then
                Chart1.View3D.Enabled = True
                Chart1.Gallery = DravoTec.WinForms.Gallery.Doughnut
                ObjPie.Shadows = True
                ObjPie.DoughnutThickness = 60

                If CkBxExplode.Checked = True Then
                    ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.AllSlices
                Else
                    ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.None
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.ToString())
        End Try

        ' These run for every selection, so they override the LabelsInside = False set in
        ' GetAssetCategories.
        ObjPie.LabelsInside = True
        ObjPie.ShowLines = True

    End Sub

    ''' <summary>
    ''' Returns the sum of the category rows, leaving out the last (Total) row. If validation fails,
    ''' it returns 0 after ValidateInformation has shown its message.
    ''' </summary>
    Private Function GetTotalPercentage() As Decimal

        '-------------------------------------------------------------------
        ' PURPOSE: Get Total Percentage
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: 
        '-------------------------------------------------------------------

        Dim CtlAssetCateg As TargetLine
        Dim NumPercentage As Decimal
        Dim NumTotal As Decimal = 0

        If ValidateInformation() = True Then
            For Each CtlAssetCateg In pnlAssetCategory.Controls
                ' Skip last label ("Total")
                If Not CtlAssetCateg.Equals(pnlAssetCategory.Controls(pnlAssetCategory.Controls.Count - 1)) Then
                    NumPercentage = CDec(CtlAssetCateg.dtxPercentage.Text)

                    NumTotal = NumTotal + NumPercentage
                End If
            Next
        End If

        Return NumTotal


    End Function

    Private Sub txtPercentage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '-------------------------------------------------------------------
        ' PURPOSE: Show Changes to Text on Form 
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        MessageBox.Show("% was changed to: ")

    End Sub

    ''' <summary>
    ''' Handles TargetChanged from each category row, so the Total row follows every edit. It reads
    ''' only the panel's textboxes and never the allocation table, so the total covers unsaved
    ''' values too. For example, rows of 30, 30 and 40 put 100 in the Total row.
    ''' </summary>
    Private Sub UpdateTotal()

        '-------------------------------------------------------------------
        ' PURPOSE: Update Total 
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        Dim ControlAssetCategory As TargetLine
        Dim Total As Decimal

        Total = 0

        For Each ControlAssetCategory In pnlAssetCategory.Controls
            ' Skip last label ("Total")
            If Not ControlAssetCategory.Equals(pnlAssetCategory.Controls(pnlAssetCategory.Controls.Count - 1)) Then
                ' Put Percentage into SubTotal
                Total = Total + CDec(ControlAssetCategory.dtxPercentage.Text)
            End If
        Next

        ' Put Total into Label
        CType(pnlAssetCategory.Controls(pnlAssetCategory.Controls.Count - 1), TargetLine).dtxPercentage.Text = Total

    End Sub

    ''' <summary>
    ''' A changed panel, detected by comparing it with the FormState snapshot, leads to a
    ''' Yes/No/Cancel prompt. Yes saves and closes only if validation passes; No clears the snapshot
    ''' and closes without saving; Cancel, or closing the box, keeps the form open. An unchanged
    ''' panel, or a snapshot of Nothing, closes at once.
    ''' </summary>
    Private Sub btnExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        '-------------------------------------------------------------------
        ' PURPOSE: Closes Form
        '
        ' RETURNS: 
        ' PARAMETERS: 
        ' DATE: ???
        '-------------------------------------------------------------------

        Dim ObjDialogResult As DialogResult

        If Not IsNothing(FormState) Then
            If Not FormState.Equals(Utilities.ControlState(pnlAssetCategory)) Then
                ' Verify that the user wishes to save the changes
                ObjDialogResult = MessageBox.Show("The contents of asset allocation has been changed." & ControlChars.NewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

                If ObjDialogResult = DialogResult.Yes Then
                    ' Validate the form
                    If ValidateInformation() = True Then
                        ' Save Changes
                        SaveChanges()
                    Else
                        Exit Sub
                    End If
                ElseIf ObjDialogResult = DialogResult.No Then
                    ' Reset FormState
                    FormState = Nothing
                Else
                    ' ObjDialogResult = DialogResult.Cancel
                    Exit Sub
                End If
            End If
        End If

        ' Close the Form
        Me.Close()

    End Sub

    ''' <summary>
    ''' Changes only the exploding mode of the current gallery attributes; any exception raised
    ''' while doing so is ignored.
    ''' </summary>
    Private Sub CkBxExplode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkBxExplode.CheckedChanged

        '-------------------------------------------------------------------
        ' PURPOSE: Toggle Exploding Slices of the Chart
        '
        ' RETURNS: 
        ' PARAMETERS: sender, e
        ' DATE: 08/03
        '-------------------------------------------------------------------

        Dim ObjPie As DravoTec.WinForms.Galleries.Pie

        Try
            ObjPie = Chart1.GalleryAttributes
            If CkBxExplode.Checked = True Then
                ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.AllSlices
            Else
                ObjPie.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.None
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
