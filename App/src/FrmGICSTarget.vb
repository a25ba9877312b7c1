' Builds an editable tree of GICS planned-percentage rows for the current entity, down to the
' level chosen in the detail combo, and keeps parent rows and a grand total in step with edits.
' Load picks the detail level from the collection's depth. LoadPanTFArea then creates one row
' control per unit, linked to its parent row through ParentCntrl and to its GICSUnit through Tag,
' and LoadChart draws the chosen level as a pie. Each row's TargetChanged event runs
' dtxPercentage_TextChanged, which writes the value into the unit and re-sums every ancestor from
' its children. Saving requires a grand total of exactly 100, writes each row back, saves the
' entity and redraws the chart, while FormState holds a grpMain snapshot that the exit button
' compares against.
Imports WinForms = System.Windows.Forms
Imports System.Globalization
''' <summary>
''' The form allows the user to set the planned GICS percentage asset allocation
''' for the entire fund. 
''' </summary>
Public Class FrmGICSTarget

    Inherits WinForms.Form


#Region " Local Variables "

    ''' <summary>
    ''' Backing store for Mode; Load sets it to Add before building anything.
    ''' </summary>
    Private enuMode As FormMode
    Private objCurrentAssetClass As AssetClass
    ''' <summary>
    ''' Starts as "3D Pie"; SetupChart picks a 3D pie whenever this still equals "3D Pie", whatever
    ''' the graph combo holds.
    ''' </summary>
    Private firstTimeLoadFlag As String = "3D Pie"

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Customized Properties "
    ''' <summary>
    ''' Holds the tree node supplied by the caller, backed by NdSelectedNode.
    ''' </summary>
    Public Property SelectedNode() As WinForms.TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As WinForms.TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Snapshot string from Utilities.ControlState(grpMain); while it is Nothing, btnExit_Click
    ''' closes without prompting.
    ''' </summary>
    Private StrFormState As String
    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    Private NdSelectedNode As WinForms.TreeNode

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Order matters: the detail combo must hold a level before LoadPanTFArea and LoadChart parse
    ''' its text, and the FormState snapshot is taken last so it reflects the loaded values rather
    ''' than an empty panel.
    ''' </summary>
    Private Sub FrmGICSTarget_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "TargetingGICSCodes.htm")

        'Set the mode of the form
        Me.Mode = FormMode.Add

        ' If this changes the selection it raises cboGraphType_SelectedIndexChanged, which sets up
        ' the chart gallery before any data is loaded.
        cboGraphType.SelectedItem = "3D Pie"


        'Set the selected index based on the depth of the current entity's list
        RemoveHandler CBXDetailLevel.SelectedIndexChanged, AddressOf CBXDetailLevel_SelectedIndexChanged

        ' The level handler is detached around this block so that choosing the initial level does
        ' not rebuild the panel and chart ahead of the explicit calls below. A depth of 0, the
        ' enum's default value, falls back to the sector level.
        Select Case GlobalValues.CurrentEntity.GICSCollection.Depth
            Case GICSUnitType.Industry
                CBXDetailLevel.SelectedItem = "To Industry Level"

            Case GICSUnitType.IndustryGroup
                CBXDetailLevel.SelectedItem = "To Industry Group Level"

            Case GICSUnitType.Sector
                CBXDetailLevel.SelectedItem = "To Sector Level"

            Case GICSUnitType.SubIndustry
                CBXDetailLevel.SelectedItem = "To Sub Industry Level"

            Case 0
                CBXDetailLevel.SelectedItem = "To Sector Level"

        End Select
        ' Reattached so that later choices by the user rebuild through
        ' CBXDetailLevel_SelectedIndexChanged.
        AddHandler CBXDetailLevel.SelectedIndexChanged, AddressOf CBXDetailLevel_SelectedIndexChanged


        LoadPanTFArea()
        LoadChart()
        Me.FormState = Utilities.ControlState(grpMain)
    End Sub

    ''' <summary>
    ''' The sender must be the DecimalTextBox inside a row control, whose Parent is that row. The
    ''' edited value is stored in the row's GICSUnit. Each ancestor is then recomputed as the sum of
    ''' its children, level by level up to the sector, and the total row shows the sum of all rows
    ''' at the edited level. Any exception, such as a blank box failing CDec, is shown in a message
    ''' box and ends the update.
    ''' </summary>
    Private Sub dtxPercentage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If sender.GetType.Equals(GetType(DecimalTextBox)) Then
                Dim ctrl As UClGICSTargetvb
                ctrl = CType(CType(sender, DecimalTextBox).Parent, UClGICSTargetvb)
                ' Writes the typed value into the GICSUnit that LoadPanTFArea stored in Tag.
                CType(ctrl.Tag, GICSUnit).PlannedPercentage = ctrl.dtxPercentage.Text


                Select Case ctrl.GICSUnitType
                    ' Sectors have no parent row, so only the total changes: it becomes the sum of
                    ' every row with no ParentCntrl. For example, sectors at 40, 35 and 25 give
                    ' 100.
                    Case GICSUnitType.Sector

                        Dim TempDec As Decimal = 0
                        For Each ucl As UClGICSTargetvb In PanTFArea.Controls
                            If ucl.ParentCntrl Is Nothing Then
                                TempDec = TempDec + CDec(ucl.dtxPercentage.Text)
                            End If
                        Next

                        'Set the sector level percentage in the top-most control
                        Me.UClGICSTargetvb1.dtxPercentage.Text = TempDec.ToString

                    ' An industry group's parent is its sector row. Siblings are found by
                    ' comparing ParentCntrl references, so the sum includes the edited row itself.
                    ' For example, groups at 10 and 15 under one sector set that sector to 25.
                    Case GICSUnitType.IndustryGroup

                        'Get the value of the industry group control
                        Dim TempDec2 As Decimal = ctrl.dtxPercentage.Text

                        Dim ucl2 As UClGICSTargetvb
                        Dim TempDec As Decimal = 0

                        'Get the sum of all the industry group controls with the same parent number
                        For Each ucl2 In PanTFArea.Controls
                            If ucl2.ParentCntrl Is ctrl.ParentCntrl Then
                                TempDec = TempDec + CDec(ucl2.dtxPercentage.Text)
                            End If
                        Next

                        'Update the parent control with the sum value
                        Dim tmpParent As UClGICSTargetvb = ctrl.ParentCntrl
                        ' With the handler detached, a TargetChanged raised by writing the
                        ' parent's text cannot run this method again for the parent. The parent's
                        ' unit is updated directly instead.
                        RemoveHandler tmpParent.TargetChanged, AddressOf dtxPercentage_TextChanged
                        tmpParent.dtxPercentage.Text = TempDec.ToString
                        CType(tmpParent.Tag, GICSUnit).PlannedPercentage = TempDec
                        AddHandler tmpParent.TargetChanged, AddressOf dtxPercentage_TextChanged

                        'Get the value of all the Industry Group controls
                        Dim CLSumOfIndGoup As Decimal = 0
                        Dim ucl3 As UClGICSTargetvb
                        ' The total row shows the sum over every industry-group row in the panel,
                        ' across all sectors.
                        For Each ucl3 In PanTFArea.Controls
                            If ucl3.GICSUnitType = GICSUnitType.IndustryGroup Then
                                CLSumOfIndGoup += CDec(ucl3.dtxPercentage.Text)
                            End If
                        Next

                        Me.UClGICSTargetvb1.dtxPercentage.Text = CLSumOfIndGoup.ToString


                    ' There are two levels to climb: first the group from its industries, then the
                    ' sector from its groups. The group value must be written before the sector
                    ' loop reads it.
                    Case GICSUnitType.Industry
                        'Get the value of the industry control
                        Dim TempDec2 As Decimal = ctrl.dtxPercentage.Text

                        Dim ucl2 As UClGICSTargetvb
                        Dim TempDec As Decimal = 0

                        'Get the sum of all the industry controls with the same parent number
                        For Each ucl2 In PanTFArea.Controls
                            If ucl2.ParentCntrl Is ctrl.ParentCntrl Then
                                TempDec = TempDec + CDec(ucl2.dtxPercentage.Text)
                            End If
                        Next

                        'Update the parent control with the sum value
                        Dim tmpParent As UClGICSTargetvb = ctrl.ParentCntrl
                        RemoveHandler tmpParent.TargetChanged, AddressOf dtxPercentage_TextChanged
                        tmpParent.dtxPercentage.Text = TempDec.ToString
                        CType(tmpParent.Tag, GICSUnit).PlannedPercentage = TempDec
                        AddHandler tmpParent.TargetChanged, AddressOf dtxPercentage_TextChanged

                        ' In the industry layout built by LoadPanTFArea, every group row has a
                        ' sector parent, so this branch runs for rows created there.
                        If Not ctrl.ParentCntrl.ParentCntrl Is Nothing Then
                            'Get the value of the Industry Group control

                            Dim myUcl As UClGICSTargetvb = ctrl.ParentCntrl
                            TempDec2 = myUcl.dtxPercentage.Text

                            TempDec = 0

                            'Get the sum of all the Industry Group controls with the same parent number
                            For Each ucl2 In PanTFArea.Controls
                                If ucl2.ParentCntrl Is myUcl.ParentCntrl Then
                                    TempDec = TempDec + CDec(ucl2.dtxPercentage.Text)
                                End If
                            Next

                            'Update the parent control with the sum value
                            Dim tmpParent2 As UClGICSTargetvb = myUcl.ParentCntrl
                            RemoveHandler tmpParent2.TargetChanged, AddressOf dtxPercentage_TextChanged
                            tmpParent2.dtxPercentage.Text = TempDec.ToString
                            CType(tmpParent2.Tag, GICSUnit).PlannedPercentage = TempDec
                            AddHandler tmpParent2.TargetChanged, AddressOf dtxPercentage_TextChanged
                        End If

                        ' The total equals the sum of every industry row. For example, industries
                        ' at 5, 20 and 75 give 100.
                        Dim CLSumOfInd As Decimal = 0
                        Dim ucl3 As UClGICSTargetvb
                        For Each ucl3 In PanTFArea.Controls
                            If ucl3.GICSUnitType = GICSUnitType.Industry Then
                                CLSumOfInd += CDec(ucl3.dtxPercentage.Text)
                            End If
                        Next

                        Me.UClGICSTargetvb1.dtxPercentage.Text = CLSumOfInd.ToString
                    ' There are three levels to climb, bottom up: the industry from its sub
                    ' industries, the group from its industries, then the sector from its groups.
                    ' Each step reads the value just written one level below, so the steps cannot
                    ' be reordered.
                    Case GICSUnitType.SubIndustry
                        'Get the value of the sub industry control
                        Dim TempDec2 As Decimal = ctrl.dtxPercentage.Text

                        Dim ucl2 As UClGICSTargetvb
                        Dim TempDec As Decimal = 0

                        'Get the sum of all the sub industry controls with the same parent number
                        For Each ucl2 In PanTFArea.Controls
                            If ucl2.ParentCntrl Is ctrl.ParentCntrl Then
                                TempDec = TempDec + CDec(ucl2.dtxPercentage.Text)
                            End If
                        Next

                        'Update the parent control with the sum value
                        Dim tmpParent As UClGICSTargetvb = ctrl.ParentCntrl
                        RemoveHandler tmpParent.TargetChanged, AddressOf dtxPercentage_TextChanged
                        tmpParent.dtxPercentage.Text = TempDec.ToString
                        CType(tmpParent.Tag, GICSUnit).PlannedPercentage = TempDec
                        AddHandler tmpParent.TargetChanged, AddressOf dtxPercentage_TextChanged

                        If Not ctrl.ParentCntrl.ParentCntrl Is Nothing Then
                            'Get the value of the Industry control

                            Dim myUcl As UClGICSTargetvb = ctrl.ParentCntrl
                            TempDec2 = myUcl.dtxPercentage.Text

                            TempDec = 0

                            'Get the sum of all the Industry controls with the same parent number
                            For Each ucl2 In PanTFArea.Controls
                                If ucl2.ParentCntrl Is myUcl.ParentCntrl Then
                                    TempDec = TempDec + CDec(ucl2.dtxPercentage.Text)
                                End If
                            Next

                            'Update the parent control with the sum value
                            Dim tmpParent2 As UClGICSTargetvb = myUcl.ParentCntrl
                            RemoveHandler tmpParent2.TargetChanged, AddressOf dtxPercentage_TextChanged
                            tmpParent2.dtxPercentage.Text = TempDec.ToString
                            CType(tmpParent2.Tag, GICSUnit).PlannedPercentage = TempDec
                            AddHandler tmpParent2.TargetChanged, AddressOf dtxPercentage_TextChanged
                        End If

                        ' This chain reaches the sector row. The group two levels up is re-summed
                        ' among its siblings, and the result is written to that sector.
                        If Not ctrl.ParentCntrl.ParentCntrl.ParentCntrl Is Nothing Then
                            'Get the value of the Industry Group control
                            Dim mySecondUcl As UClGICSTargetvb = ctrl.ParentCntrl.ParentCntrl
                            TempDec2 = mySecondUcl.dtxPercentage.Text

                            TempDec = 0

                            'Get the sum of all the Industry Group controls with the same parent number
                            For Each ucl2 In PanTFArea.Controls
                                If ucl2.ParentCntrl Is mySecondUcl.ParentCntrl Then
                                    TempDec = TempDec + CDec(ucl2.dtxPercentage.Text)
                                End If
                            Next

                            'Update the parent control with the sum value
                            Dim tmpParent3 As UClGICSTargetvb = mySecondUcl.ParentCntrl
                            RemoveHandler tmpParent3.TargetChanged, AddressOf dtxPercentage_TextChanged
                            tmpParent3.dtxPercentage.Text = TempDec.ToString
                            CType(tmpParent3.Tag, GICSUnit).PlannedPercentage = TempDec
                            AddHandler tmpParent3.TargetChanged, AddressOf dtxPercentage_TextChanged
                        End If

                        ' The total row shows the sum of every sub-industry row in the panel.
                        Dim CLSumOfSub As Decimal = 0
                        Dim ucl3 As UClGICSTargetvb
                        For Each ucl3 In PanTFArea.Controls
                            If ucl3.GICSUnitType = GICSUnitType.SubIndustry Then
                                CLSumOfSub += CDec(ucl3.dtxPercentage.Text)
                            End If
                        Next

                        Me.UClGICSTargetvb1.dtxPercentage.Text = CLSumOfSub.ToString
                End Select

            End If

            ' This second pass looks only at the sender. Its direct parent is set to "0" and then
            ' to the sum of the sender and its siblings. A row with no parent instead sets the
            ' total to the sum of all top-level rows, which for a sector edit repeats the sum made
            ' above.
            If sender.GetType.Equals(GetType(DecimalTextBox)) Then
                Dim senderCtrl As UClGICSTargetvb = CType(CType(sender, DecimalTextBox).Parent, UClGICSTargetvb)
                Dim TempDec As Decimal = senderCtrl.dtxPercentage.Text

                If Not senderCtrl.ParentCntrl Is Nothing Then
                    senderCtrl.ParentCntrl.dtxPercentage.Text = "0"
                    Dim ParentSum As Decimal = 0
                    For Each ucl2 As UClGICSTargetvb In PanTFArea.Controls
                        If ucl2.ParentCntrl Is senderCtrl.ParentCntrl Then
                            ParentSum = ParentSum + CDec(ucl2.dtxPercentage.Text)
                        End If
                    Next
                    senderCtrl.ParentCntrl.dtxPercentage.Text = ParentSum.ToString
                Else
                    Dim TotalSum As Decimal = 0
                    For Each ucl2 As UClGICSTargetvb In PanTFArea.Controls
                        If ucl2.ParentCntrl Is Nothing Then
                            TotalSum = TotalSum + CDec(ucl2.dtxPercentage.Text)
                        End If
                    Next
                    Me.UClGICSTargetvb1.dtxPercentage.Text = TotalSum.ToString

                End If

            End If


        Catch ex As Exception
            ' The exception text from ToString already contains the stack trace, so the trace
            ' appears twice in the message.
            MessageBox.Show(ex.ToString & " " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Makes only the rows at the chosen detail level editable and disables the rows above them,
    ''' whose values are derived sums. The level name is taken from the combo text the same way as
    ''' in LoadPanTFArea. If the text matches none of the four names, the row keeps its current
    ''' enabled state.
    ''' </summary>
    Private Sub SetUsercontrolEnableness(ByRef ucl As UClGICSTargetvb)
        'Enables or disables the percentage box of the usercontrol
        'according to the selected detail level
        Dim strText As String = ""
        Dim arrStr As String()
        ' "To Sector Level" splits into three words and gives "Sector". "To Industry Group Level"
        ' splits into four words and gives "Industry Group".
        arrStr = CStr(CBXDetailLevel.SelectedItem).Split(" ".ToCharArray)
        If arrStr.Length > 3 Then
            strText = arrStr(1) & " " & arrStr(2)
        Else
            strText = arrStr(1)
        End If

        If strText.Equals("Sector") Then

            With ucl
                Select Case .GICSUnitType
                    Case GICSUnitType.Sector
                        ucl.dtxPercentage.Enabled = True

                    Case GICSUnitType.IndustryGroup
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.Industry
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.SubIndustry
                        ucl.dtxPercentage.Enabled = False

                End Select
            End With

        ElseIf strText.Equals("Industry Group") Then

            With ucl
                Select Case ucl.GICSUnitType
                    Case GICSUnitType.Sector
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.IndustryGroup
                        ucl.dtxPercentage.Enabled = True

                    Case GICSUnitType.Industry
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.SubIndustry
                        ucl.dtxPercentage.Enabled = False

                End Select
            End With

        ElseIf strText.Equals("Industry") Then
            With ucl
                Select Case ucl.GICSUnitType
                    Case GICSUnitType.Sector
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.IndustryGroup
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.Industry
                        ucl.dtxPercentage.Enabled = True

                    Case GICSUnitType.SubIndustry
                        ucl.dtxPercentage.Enabled = False

                End Select
            End With

        ElseIf strText.Equals("Sub Industry") Then
            With ucl
                Select Case ucl.GICSUnitType
                    Case GICSUnitType.Sector
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.IndustryGroup
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.Industry
                        ucl.dtxPercentage.Enabled = False

                    Case GICSUnitType.SubIndustry
                        ucl.dtxPercentage.Enabled = True

                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the panel from the collection. Each sorted sector is followed directly by its
    ''' descendants down to the detail level, so rows appear in tree order. Every row gets its unit
    ''' in Tag, its parent row in ParentCntrl and the shared change handler. TotalSum adds only rows
    ''' at the detail level, the same rows the change handler sums for the total.
    ''' </summary>
    Private Sub LoadPanTFArea()
        'Loads all the usercontrols with the data to display
        PanTFArea.Controls.Clear()

        Dim TotalSum As Decimal = 0

        'Create the usercontrols with the data in the collections
        Dim SectorList As ArrayList = GlobalValues.CurrentEntity.GICSCollection.GetAll(GICSUnitType.Sector)
        ' Each GetAll call returns the units of one level. A child is placed under a parent only
        ' when its ParentNumber equals that parent's Number, so a unit whose parent number matches
        ' nothing gets no row.
        Dim IndGrList As ArrayList = GlobalValues.CurrentEntity.GICSCollection.GetAll(GICSUnitType.IndustryGroup)
        Dim IndList As ArrayList = GlobalValues.CurrentEntity.GICSCollection.GetAll(GICSUnitType.Industry)
        Dim SubIndList As ArrayList = GlobalValues.CurrentEntity.GICSCollection.GetAll(GICSUnitType.SubIndustry)

        Dim Counter As Integer = 0

        Dim SortedList As ArrayList
        Dim strDetailLevel As String = ""

        Dim arrStr As String()
        arrStr = CStr(CBXDetailLevel.SelectedItem).Split(" ".ToCharArray)
        If arrStr.Length > 3 Then
            strDetailLevel = arrStr(1) & " " & arrStr(2)
        Else
            strDetailLevel = arrStr(1)
        End If

        TotalSum = 0

        ' Only the sectors are sorted, and on a copy; ArrayList.Sort needs the elements to be
        ' comparable. Child rows keep the order in which GetAll returns them.
        SortedList = New ArrayList(SectorList)
        SortedList.Sort()

        For Each SC As GICSUnit In SortedList
            If strDetailLevel.Equals("Sector") Then
                Dim uclSector As New UClGICSTargetvb

                'Set the values of the usercontrol
                uclSector.dtxPercentage.Text = SC.PlannedPercentage
                uclSector.lblCategory.Text = SC.Number & " - " & SC.Name & " (Sector)"
                ' Each row sits 32 pixels below the previous one, so the fourth row (Counter 3)
                ' sits at y 96. The x offsets of 2, 6, 10 and 14 indent sectors, groups,
                ' industries and sub industries.
                uclSector.Location = New Point(2, Counter * 32)
                uclSector.Number = SC.Number
                uclSector.GICSUnitType = GICSUnitType.Sector

                'Add the eventhandlers
                AddHandler uclSector.TargetChanged, AddressOf dtxPercentage_TextChanged

                'Add the usercontrol to the panel
                PanTFArea.Controls.Add(uclSector)

                'Increment the counter
                Counter += 1


                'Contribute the the sum
                TotalSum = TotalSum + CDec(uclSector.dtxPercentage.Text)

                ' Tag is set after the row joins the panel; the change handler casts it back to
                ' GICSUnit.
                uclSector.Tag = SC

                Call SetUsercontrolEnableness(uclSector)

            ElseIf strDetailLevel.Equals("Industry Group") Then
                Dim uclSector As New UClGICSTargetvb

                'Set the values of the usercontrol
                uclSector.dtxPercentage.Text = SC.PlannedPercentage
                uclSector.lblCategory.Text = SC.Number & " - " & SC.Name & " (Sector)"
                uclSector.Location = New Point(2, Counter * 32)
                uclSector.Number = SC.Number
                ' In the deeper layouts, parent rows are disabled here and again by
                ' SetUsercontrolEnableness, because their values come from the rows below.
                uclSector.dtxPercentage.Enabled = False
                uclSector.GICSUnitType = GICSUnitType.Sector

                'Add the eventhandlers
                AddHandler uclSector.TargetChanged, AddressOf dtxPercentage_TextChanged

                'Add the usercontrol to the panel
                PanTFArea.Controls.Add(uclSector)
                'Increment the counter

                Counter += 1

                uclSector.Tag = SC
                Call SetUsercontrolEnableness(uclSector)


                Dim IG As GICSUnit
                For Each IG In IndGrList
                    If IG.ParentNumber.Equals(SC.Number) Then
                        Dim uclIndGr As New UClGICSTargetvb

                        'Set the values of the usercontrol
                        uclIndGr.dtxPercentage.Text = IG.PlannedPercentage
                        uclIndGr.lblCategory.Text = IG.Number & " - " & IG.Name & " (Industry Group)"
                        uclIndGr.Location = New Point(6, Counter * 32)
                        ' ParentCntrl points at the row built for the parent unit in this same
                        ' pass; the change handler climbs these links.
                        uclIndGr.ParentCntrl = uclSector
                        uclIndGr.Number = IG.Number
                        uclIndGr.GICSUnitType = GICSUnitType.IndustryGroup

                        'Add the eventhandlers
                        AddHandler uclIndGr.TargetChanged, AddressOf dtxPercentage_TextChanged

                        'Add the usercontrol to the panel
                        PanTFArea.Controls.Add(uclIndGr)
                        'Increment the counter

                        Counter += 1

                        uclIndGr.Tag = IG
                        Call SetUsercontrolEnableness(uclIndGr)


                        'Contribute to the sum
                        TotalSum = TotalSum + CDec(uclIndGr.dtxPercentage.Text)
                    End If
                Next

            ElseIf strDetailLevel.Equals("Industry") Then

                Dim uclSector As New UClGICSTargetvb

                'Set the values of the usercontrol
                uclSector.dtxPercentage.Text = SC.PlannedPercentage
                uclSector.lblCategory.Text = SC.Number & " - " & SC.Name & " (Sector)"
                uclSector.Number = SC.Number
                uclSector.Location = New Point(2, Counter * 32)
                uclSector.dtxPercentage.Enabled = False
                uclSector.GICSUnitType = GICSUnitType.Sector

                'Add the eventhandlers
                AddHandler uclSector.TargetChanged, AddressOf dtxPercentage_TextChanged

                'Add the usercontrol to the panel
                PanTFArea.Controls.Add(uclSector)
                'Increment the counter

                Counter += 1

                uclSector.Tag = SC
                Call SetUsercontrolEnableness(uclSector)

                Dim IG As GICSUnit
                For Each IG In IndGrList
                    If IG.ParentNumber.Equals(SC.Number) Then
                        Dim uclIndGr As New UClGICSTargetvb

                        'Set the values of the usercontrol
                        uclIndGr.dtxPercentage.Text = IG.PlannedPercentage
                        uclIndGr.lblCategory.Text = IG.Number & " - " & IG.Name & " (Industry Group)"
                        uclIndGr.Location = New Point(6, Counter * 32)
                        uclIndGr.Number = IG.Number
                        uclIndGr.dtxPercentage.Enabled = False
                        uclIndGr.ParentCntrl = uclSector
                        uclIndGr.GICSUnitType = GICSUnitType.IndustryGroup

                        'Add the eventhandlers
                        AddHandler uclIndGr.TargetChanged, AddressOf dtxPercentage_TextChanged

                        'Add the usercontrol to the panel
                        PanTFArea.Controls.Add(uclIndGr)
                        uclIndGr.Tag = IG
                        Call SetUsercontrolEnableness(uclIndGr)
                        'Increment the counter

                        Counter += 1

                        'Lista Industry
                        Dim Ind As GICSUnit
                        ' Industries are the editable level in this layout, so only their rows add
                        ' to TotalSum.
                        For Each Ind In IndList
                            If Ind.ParentNumber.Equals(IG.Number) Then
                                Dim uclIndList As New UClGICSTargetvb

                                'Set the values of the usercontrol
                                uclIndList.dtxPercentage.Text = Ind.PlannedPercentage
                                uclIndList.lblCategory.Text = Ind.Number & " - " & Ind.Name & " (Industry)"
                                uclIndList.Location = New Point(10, Counter * 32)
                                uclIndList.Number = Ind.Number
                                uclIndList.ParentCntrl = uclIndGr
                                uclIndList.GICSUnitType = GICSUnitType.Industry

                                'Add the eventhandlers
                                AddHandler uclIndList.TargetChanged, AddressOf dtxPercentage_TextChanged

                                'Add the usercontrol to the panel
                                PanTFArea.Controls.Add(uclIndList)
                                'Increment the counter
                                Counter += 1

                                'Contribue to the sum
                                TotalSum = TotalSum + CDec(uclIndList.dtxPercentage.Text)
                                uclIndList.Tag = Ind
                                Call SetUsercontrolEnableness(uclIndList)

                            End If
                        Next
                    End If
                Next

            ElseIf strDetailLevel.Equals("Sub Industry") Then


                Dim uclSector As New UClGICSTargetvb
                'Set the values of the usercontrol
                uclSector.dtxPercentage.Text = SC.PlannedPercentage
                uclSector.lblCategory.Text = SC.Number & " - " & SC.Name & " (Sector)"
                uclSector.Location = New Point(2, Counter * 32)
                uclSector.dtxPercentage.Enabled = False
                uclSector.Number = SC.Number
                uclSector.GICSUnitType = GICSUnitType.Sector

                'Add the eventhandlers
                AddHandler uclSector.TargetChanged, AddressOf dtxPercentage_TextChanged

                'Add the usercontrol to the panel
                PanTFArea.Controls.Add(uclSector)
                'Increment the counter

                Counter += 1

                uclSector.Tag = SC
                Call SetUsercontrolEnableness(uclSector)

                Dim IG As GICSUnit
                For Each IG In IndGrList
                    If IG.ParentNumber.Equals(SC.Number) Then
                        Dim uclIndGr As New UClGICSTargetvb

                        'Set the values of the usercontrol
                        uclIndGr.dtxPercentage.Text = IG.PlannedPercentage
                        uclIndGr.lblCategory.Text = IG.Number & " - " & IG.Name & " (Industry Group)"
                        uclIndGr.Location = New Point(6, Counter * 32)
                        uclIndGr.dtxPercentage.Enabled = False
                        uclIndGr.Number = IG.Number
                        uclIndGr.ParentCntrl = uclSector
                        uclIndGr.GICSUnitType = GICSUnitType.IndustryGroup

                        'Add the eventhandlers
                        AddHandler uclIndGr.TargetChanged, AddressOf dtxPercentage_TextChanged

                        'Add the usercontrol to the panel
                        PanTFArea.Controls.Add(uclIndGr)
                        'Increment the counter

                        Counter += 1

                        uclIndGr.Tag = IG
                        Call SetUsercontrolEnableness(uclIndGr)

                        'Lista Industry
                        Dim Ind As GICSUnit
                        For Each Ind In IndList
                            If Ind.ParentNumber.Equals(IG.Number) Then
                                Dim uclIndList As New UClGICSTargetvb

                                'Set the values of the usercontrol
                                uclIndList.dtxPercentage.Text = Ind.PlannedPercentage
                                uclIndList.lblCategory.Text = Ind.Number & " - " & Ind.Name & " (Industry)"
                                uclIndList.Location = New Point(10, Counter * 32)
                                uclIndList.dtxPercentage.Enabled = False
                                uclIndList.ParentCntrl = uclIndGr
                                uclIndList.Number = Ind.Number
                                uclIndList.GICSUnitType = GICSUnitType.Industry

                                'Add the eventhandlers
                                AddHandler uclIndList.TargetChanged, AddressOf dtxPercentage_TextChanged

                                'Add the usercontrol to the panel
                                PanTFArea.Controls.Add(uclIndList)
                                'Increment the counter

                                Counter += 1
                                uclIndList.Tag = Ind
                                Call SetUsercontrolEnableness(uclIndList)

                                'Lista Sub Industry
                                Dim SubInd As GICSUnit
                                ' Sub industries are the editable level in this layout and the
                                ' only rows counted in TotalSum.
                                For Each SubInd In SubIndList
                                    If SubInd.ParentNumber.Equals(Ind.Number) Then
                                        Dim uclSubIndList As New UClGICSTargetvb

                                        'Set the values of the usercontrol
                                        uclSubIndList.dtxPercentage.Text = SubInd.PlannedPercentage
                                        uclSubIndList.lblCategory.Text = SubInd.Number & " - " & SubInd.Name & " (Sub Industry)"
                                        uclSubIndList.Location = New Point(14, Counter * 32)
                                        uclSubIndList.ParentCntrl = uclIndList
                                        uclSubIndList.Number = SubInd.Number
                                        uclSubIndList.GICSUnitType = GICSUnitType.SubIndustry

                                        'Add the eventhandlers
                                        AddHandler uclSubIndList.TargetChanged, AddressOf dtxPercentage_TextChanged

                                        'Add the usercontrol to the panel
                                        PanTFArea.Controls.Add(uclSubIndList)
                                        'Increment the counter
                                        Counter += 1

                                        'Contribue to the sum
                                        TotalSum = TotalSum + CDec(uclSubIndList.dtxPercentage.Text)
                                        uclSubIndList.Tag = SubInd
                                        Call SetUsercontrolEnableness(uclSubIndList)

                                    End If
                                Next

                            End If
                        Next


                    End If
                Next


            End If

        Next

        'Set the total sum value of the top-most usercontrol
        Me.Refresh()
        ' The total row is read-only. Its text is the sum built above, and ValidateInformation
        ' checks it against 100.
        Me.UClGICSTargetvb1.dtxPercentage.Enabled = False
        Me.UClGICSTargetvb1.lblCategory.Text = "Total:"
        Me.UClGICSTargetvb1.dtxPercentage.Text = TotalSum.ToString

    End Sub

    ''' <summary>
    ''' Switching mode shows or hides the save and exit buttons, and View also clears the controls
    ''' in grpMain. Any other value changes no controls but is still stored.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            Select Case Value
                Case FormMode.View
                    btnExit.Visible = False
                    btnSave.Visible = False
                    Utilities.ClearControls(Me.grpMain)
                    grpMain.Enabled = True

                Case FormMode.Add
                    btnSave.Visible = True
                    btnExit.Visible = True

                    grpMain.Enabled = True

            End Select

            enuMode = Value

        End Set
    End Property

    ''' <summary>
    ''' Prompts only when a snapshot exists and grpMain's current state differs from it. Yes
    ''' validates and saves, and keeps the form open if validation fails. No drops the snapshot and
    ''' closes. Cancel keeps the form open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        If (Not Me.FormState Is Nothing) Then
            If Not Me.FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim dr As System.Windows.Forms.DialogResult
                dr = WinForms.MessageBox.Show("The contents of GICS Allocation has been changed." & _
                                "" & ControlChars.NewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

                If dr = Windows.Forms.DialogResult.Yes Then
                    If Me.ValidateInformation Then
                        ' SaveChanges validates again and retakes the snapshot after writing.
                        Me.SaveChanges()
                    Else
                        Exit Sub
                    End If
                ElseIf dr = Windows.Forms.DialogResult.No Then
                    FormState = Nothing
                ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Spaces are trimmed from both ends before matching. An unknown name returns Nothing, which
    ''' for an enum is its zero value.
    ''' </summary>
    Private Function GetGicsUnitTypefromString(ByVal str As String) As GICSUnitType

        Select Case str.Trim(" ".ToCharArray)

            Case "Sector"
                Return GICSUnitType.Sector

            Case "Industry Group"
                Return GICSUnitType.IndustryGroup

            Case "Industry"
                Return GICSUnitType.Industry

            Case "Sub Industry"
                Return GICSUnitType.SubIndustry
            Case Else
                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' Hides the chart when the planned percentages of the whole collection, or of the chosen
    ''' level, sum to zero or less. Otherwise it charts only the chosen level. For example, with
    ''' "Industry Group" chosen and groups at 30 and 70, two slices are drawn.
    ''' </summary>
    Private Sub LoadChart()
        Chart1.Visible = True

        Dim SumOfPercent As Double = 0

        ' GetAll with no argument is summed across all levels here; the second sum below covers
        ' only the chosen level.
        For Each gics As GICSUnit In GlobalValues.CurrentEntity.GICSCollection.GetAll()
            SumOfPercent = SumOfPercent + Convert.ToDouble(gics.PlannedPercentage)
        Next

        If SumOfPercent > 0 Then

            Dim GicsLevelList As String = ""
            Dim arrStr As String()
            arrStr = CStr(CBXDetailLevel.SelectedItem).Split(" ".ToCharArray)
            If arrStr.Length > 3 Then
                GicsLevelList = arrStr(1) & " " & arrStr(2)
            Else
                GicsLevelList = arrStr(1)
            End If
            Dim SumOfChildrenPercent As Double = 0

            ' The level name from the combo is turned back into a GICSUnitType for GetAll.
            For Each gics1 As GICSUnit In GlobalValues.CurrentEntity.GICSCollection.GetAll(GetGicsUnitTypefromString(GicsLevelList))
                SumOfChildrenPercent = SumOfChildrenPercent + Convert.ToDouble(gics1.PlannedPercentage)
            Next

            If SumOfChildrenPercent > 0 Then

                Chart1.Visible = True

                If GicsLevelList.Equals("Sector") Then
                    'Setup the chart
                    Dim SectorList As ArrayList = GlobalValues.CurrentEntity.GICSCollection.GetAll(GICSUnitType.Sector)
                    Chart1.Data.Clear()
                    ' An empty list leaves the chart cleared instead of calling SetupChart.
                    If SectorList.Count > 0 Then
                        SetupChart(SectorList)
                    End If

                ElseIf GicsLevelList.Equals("Industry Group") Then
                    'Setup the chart
                    Dim IndGrList As ArrayList = GlobalValues.CurrentEntity.GICSCollection.GetAll(GICSUnitType.IndustryGroup)
                    Chart1.Data.Clear()
                    If IndGrList.Count > 0 Then
                        SetupChart(IndGrList)
                    End If

                ElseIf GicsLevelList.Equals("Industry") Then
                    'Setup the chart
                    Dim IndList As ArrayList = GlobalValues.CurrentEntity.GICSCollection.GetAll(GICSUnitType.Industry)
                    Chart1.Data.Clear()
                    If IndList.Count > 0 Then
                        SetupChart(IndList)
                    End If

                ElseIf GicsLevelList.Equals("Sub Industry") Then
                    'Setup the chart
                    Dim SubIndList As ArrayList = GlobalValues.CurrentEntity.GICSCollection.GetAll(GICSUnitType.SubIndustry)
                    Chart1.Data.Clear()
                    If SubIndList.Count > 0 Then
                        SetupChart(SubIndList)
                    End If

                End If
            Else
                Chart1.Visible = False
            End If

        Else
            Chart1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Sets the chart gallery from the graph type combo, then loads one series with a point per
    ''' unit of positive planned percentage, each labelled with the unit's name.
    ''' </summary>
    Private Sub SetupChart(ByVal AListvalues As ArrayList)
        Chart1.Data.Clear()
        Dim chartFlag As Integer
        ' While the flag still holds "3D Pie", this test is true regardless of the combo, so the
        ' 3D pie branch is taken.
        If ((firstTimeLoadFlag.Equals("3D Pie")) OrElse (cboGraphType.SelectedItem.Equals("3D Pie"))) Then
            chartFlag = True
        Else
            chartFlag = False
        End If

        If (chartFlag) Then
            Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
            Chart1.View3D.Enabled = True
        Else
            If cboGraphType.SelectedItem.Equals("2D Pie") Then
                Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
                Chart1.View3D.Enabled = False
            Else
                If cboGraphType.SelectedItem.Equals("2D pie w/ Shadows") Then
                    Chart1.View3D.Enabled = False
                    Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
                Else
                    If cboGraphType.SelectedItem.Equals("Doughnut") Then
                        Chart1.Gallery = DravoTec.WinForms.Gallery.Doughnut
                        Chart1.View3D.Enabled = False
                    End If

                End If

            End If
        End If

        Chart1.LegendBox.Visible = True
        ' Label numbers are formatted with the entity's culture.
        Chart1.Culture = GlobalValues.CurrentEntity.CultureInfo
        Chart1.BackColor = System.Drawing.SystemColors.Control
        Chart1.AllSeries.PointLabels.Visible = True
        Chart1.LegendBox.ContentLayout = CType(0, DravoTec.WinForms.ContentLayout)

        Chart1.Data.Series = 1

        ' The point count is the full list size, including units at zero that get no value below.
        Chart1.Data.Points = AListvalues.Count

        Dim counter As Integer = 0

        'Sets the points in the chart with ther corresponding values
        For Each gics As GICSUnit In AListvalues
            ' counter advances only for positive values, so plotted points are packed from index 0
            ' in list order. For example, values 0, 20 and 80 fill points 0 and 1 with 20 and 80.
            If gics.PlannedPercentage > 0 Then
                Chart1.Data.Y(0, counter) = Convert.ToDouble(gics.PlannedPercentage)
                Chart1.AxisX.Labels(counter) = gics.Name
                counter += 1
            End If
        Next
        Chart1.AxisY.SetScrollView(0, AListvalues.Count)
        Chart1.ExtraStyle = CType(1048576, DravoTec.WinForms.ChartStyles)
        Chart1.AxisY.Line.Color = System.Drawing.SystemColors.ControlDarkDark
        Chart1.AllSeries.PointLabels.Visible = True
        Chart1.ToolTips = True


        Chart1.AllSeries.PointLabels.Alignment = StringAlignment.Far

    End Sub

    ''' <summary>
    ''' Takes the same path as answering Yes on exit: SaveChanges validates before writing anything.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Me.SaveChanges()
    End Sub

    ''' <summary>
    ''' Passes only when the total row reads exactly 100 and no row is negative. For example, 99.5
    ''' and 100.5 both fail with the same message. A row at zero passes, since only values below 0
    ''' are rejected.
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        ' Converts the text implicitly, so a blank or non-numeric total throws here.
        Dim total As Decimal = Me.UClGICSTargetvb1.dtxPercentage.Text
        If total < 0 OrElse total > 100 Then
            MessageBox.Show("Total value of allocations must be 100. Please re-allocate and try again.", "GICS Target Allocations", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End If

        If total < 100 Then
            MessageBox.Show("Total value of allocations must be 100. Please re-allocate and try again.", "GICS Target Allocations", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        For Each ctrl As UClGICSTargetvb In PanTFArea.Controls
            If CDec(ctrl.dtxPercentage.Text) < 0 Then
                MessageBox.Show("Planned percentage values must be greater than 0", "GICS Target Allocations", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next


        Return True
    End Function

    ''' <summary>
    ''' Compares a row with the sum of its unit's children from the collection, then sets or clears
    ''' the row's error icon. Sub industries have no children and always pass. On a mismatch, the
    ''' text is selected so the user can retype it.
    ''' </summary>
    Private Function ValidateUClGICSTargetvb(ByRef ctrl As UClGICSTargetvb) As Boolean

        'Validate the value entered by the user against the sum of it's children's percentage
        If ctrl.GICSUnitType = GICSUnitType.SubIndustry Then

            'Clear all errors
            ctrl.ErrorProvider1.SetError(ctrl.dtxPercentage, "")

            'Sub industry has no children
            Return True
        End If

        Dim TempVal As Decimal = 0
        TempVal = GlobalValues.CurrentEntity.GICSCollection.GetChildrensPlannedPercentage(ctrl.Tag)
        If TempVal = CDec(ctrl.dtxPercentage.Text) Then

            'Clear all errors
            ctrl.ErrorProvider1.SetError(ctrl.dtxPercentage, "")
            Return True
        Else

            'Report error
            ctrl.dtxPercentage.Select(0, ctrl.dtxPercentage.Text.Length)
            ctrl.ErrorProvider1.SetError(ctrl.dtxPercentage, "The corresponding planned percentage does not match the sum of all it's children's planned percentages. Please re-allocate and try again.")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes every row back by unit number, enabled or not, so derived parent sums are stored
    ''' along with the edited values. A failed or throwing update shows an error, and the loop moves
    ''' on to the next row.
    ''' </summary>
    Private Sub SaveChanges()
        If Me.ValidateInformation Then
            Dim ctrl As UClGICSTargetvb
            For Each ctrl In PanTFArea.Controls
                Dim success As Boolean
                Try
                    success = True
                    If ctrl.dtxPercentage.Enabled Then
                        success = GlobalValues.CurrentEntity.GICSCollection.Update(ctrl.Number, ctrl.dtxPercentage.Text)
                    Else
                        success = GlobalValues.CurrentEntity.GICSCollection.Update(ctrl.Number, ctrl.dtxPercentage.Text)
                    End If
                    If Not success Then
                        MessageBox.Show(" There was an error saving the GICS allocations data . Please check the input values and try again.", "GICS Target Allocations", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End If
                Catch ex As Exception
                    MessageBox.Show(" There was an error saving the GICS allocations data . Please check the input values and try again.", "GICS Target Allocations", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Next

            ' The entity is saved, the chart redrawn and the success message shown after the loop,
            ' whatever the individual updates returned.
            Controller.SaveCurrentEntity(False)

            LoadChart()
            ' With the new snapshot, a later exit without further edits does not prompt.
            Me.FormState = Utilities.ControlState(grpMain)
            MessageBox.Show("You have successfully saved the changes.", "Manage Invest", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Rebuilds the rows and chart for the newly chosen level. It does not run for the level set
    ''' during Load, because the handler is detached there.
    ''' </summary>
    Private Sub CBXDetailLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBXDetailLevel.SelectedIndexChanged
        PanTFArea.Controls.Clear()
        LoadPanTFArea()
        LoadChart()
    End Sub

    ''' <summary>
    ''' Works only when the chart's gallery attributes can be cast to pie attributes. Any exception
    ''' is swallowed, leaving the chart as it was.
    ''' </summary>
    Private Sub CkBxExplode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkBxExplode.CheckedChanged
        Try
            Dim PiEGallery As DravoTec.WinForms.Galleries.Pie = CType(Chart1.GalleryAttributes, DravoTec.WinForms.Galleries.Pie)
            If CkBxExplode.Checked Then
                PiEGallery.ExplodingMode = CType(1, DravoTec.WinForms.Galleries.ExplodingMode)

            Else
                PiEGallery.ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.None
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets 3D, gallery and shadows for each of the four combo texts; any other text changes only
    ''' the label settings at the end. The cast to pie attributes sits outside the Try, so a failure
    ''' there is not caught by this handler.
    ''' </summary>
    Private Sub cboGraphType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGraphType.SelectedIndexChanged
        Dim PurchasedLotsGallery As DravoTec.WinForms.Galleries.Pie = CType(Chart1.GalleryAttributes, DravoTec.WinForms.Galleries.Pie)
        Try
            If cboGraphType.SelectedItem.Equals("3D Pie") Then

                Chart1.View3D.Enabled = True
                Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
                PurchasedLotsGallery.Shadows = True
            Else
                If cboGraphType.SelectedItem.Equals("2D Pie") Then
                    Chart1.View3D.Enabled = False
                    Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
                    PurchasedLotsGallery.Shadows = False
                Else
                    If cboGraphType.SelectedItem.Equals("2D pie w/ Shadows") Then
                        Chart1.View3D.Enabled = False
                        Chart1.Gallery = DravoTec.WinForms.Gallery.Pie
                        PurchasedLotsGallery.Shadows = True
                    Else

                        If cboGraphType.SelectedItem.Equals("Doughnut") Then
                            Chart1.View3D.Enabled = True
                            Chart1.Gallery = DravoTec.WinForms.Gallery.Doughnut
                            PurchasedLotsGallery.Shadows = True
                            ' Only the doughnut choice sets a thickness, and choosing a pie later
                            ' does not reset it.
                            PurchasedLotsGallery.DoughnutThickness = 60
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.ToString)
        End Try

        ' These label settings run for every choice, including after a caught error.
        PurchasedLotsGallery.LabelsInside = True
        PurchasedLotsGallery.ShowLines = True

    End Sub

End Class
