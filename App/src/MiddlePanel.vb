''' <summary>
''' Hosts a row of navigation buttons and a centre panel that shows one workspace at a time. All
''' five buttons share one click handler, which highlights the pressed button, disposes whatever the
''' centre panel held, and docks a new instance of the matching workspace panel there. On load, the
''' handler is called directly with the assets button, so that workspace appears first.
''' </summary>
Public Class MiddlePanel

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportingAndAnalysis.Click, btnSetupCustomize.Click, btnManageCash.Click, btnManageAssets.Click, btnTargets.Click
        SelectedButton = CType(sender, Button)
        ' Disposing a control also removes it from its parent's collection, so walking backwards
        ' keeps each remaining index valid.
        For i As Integer = Me.pnlCentre.Controls.Count - 1 To 0 Step -1
            Me.pnlCentre.Controls(i).Dispose()
        Next
        Me.pnlCentre.Controls.Clear()
        ' Select Case True runs the first case whose comparison is True; sender is matched by
        ' reference against each button, so only one panel is built.
        Select Case True
            Case btnTargets.Equals(CType(sender, Button))
                Dim targetPanel As New TargetAllocationsPanel
                targetPanel.Location = New Point(0, 0)
                Me.pnlCentre.Controls.Add(targetPanel)
                ' Fill docking takes over the layout, so the (0,0) location only matters until
                ' this line runs.
                targetPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Case btnSetupCustomize.Equals(CType(sender, Button))
                Dim setupPanel As New SetupPanel
                setupPanel.Location = New Point(0, 0)
                Me.pnlCentre.Controls.Add(setupPanel)
                setupPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Case btnManageCash.Equals(CType(sender, Button))
                Dim cashPanel As New ManageCashPanel
                cashPanel.Location = New Point(0, 0)
                Me.pnlCentre.Controls.Add(cashPanel)
                cashPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Case btnManageAssets.Equals(CType(sender, Button))
                Dim assetsPanel As New ManageAssetsPanel
                assetsPanel.Location = New Point(0, 0)
                Me.pnlCentre.Controls.Add(assetsPanel)
                assetsPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Case btnReportingAndAnalysis.Equals(CType(sender, Button))
                Dim reportPanel As New ReportingAndAnalysisPanel
                reportPanel.Location = New Point(0, 0)
                Me.pnlCentre.Controls.Add(reportPanel)
                reportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        End Select
    End Sub
    ''' <summary>
    ''' Recolours only Buttons that are direct children of this control: the matching one gets
    ''' GhostWhite and every other one gets ControlLight, so Nothing leaves all of them
    ''' unhighlighted.
    ''' </summary>
    Public WriteOnly Property SelectedButton() As Button
        Set(ByVal value As Button)
            For Each Contr As Control In Me.Controls
                If TypeOf Contr Is Button Then
                    If Contr.Equals(value) Then
                        Contr.BackColor = Color.GhostWhite
                    Else
                        Contr.BackColor = SystemColors.ControlLight
                    End If
                End If
            Next
        End Set
    End Property

    Private Sub MiddlePanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Passing Nothing for e is harmless because the handler never reads it.
        Call btn_Click(btnManageAssets, Nothing)
    End Sub
End Class
