<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TargetAllocationsPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim GradientBackground1 As DravoTec.WinForms.Adornments.GradientBackground = New DravoTec.WinForms.Adornments.GradientBackground
    Dim TitleDockable1 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
    Me.lnkDefineTargetAllocations = New System.Windows.Forms.LinkLabel
    Me.lnkGICSTragets = New System.Windows.Forms.LinkLabel
    Me.lnkCalendar = New System.Windows.Forms.LinkLabel
    Me.lnkMinutesOfMeetings = New System.Windows.Forms.LinkLabel
    Me.chrtPlannedvsActual = New DravoTec.WinForms.Chart
    Me.ToolTip1 = New ManageInvestToolTip(Me.components)
    Me.lnkMoreInfo = New System.Windows.Forms.LinkLabel
    Me.radAssetAlloc = New System.Windows.Forms.RadioButton
    Me.radGICS = New System.Windows.Forms.RadioButton
    Me.radNothing = New System.Windows.Forms.RadioButton
    CType(Me.chrtPlannedvsActual, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lnkDefineTargetAllocations
    '
    Me.lnkDefineTargetAllocations.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
    Me.lnkDefineTargetAllocations.AutoSize = True
    Me.lnkDefineTargetAllocations.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkDefineTargetAllocations.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lnkDefineTargetAllocations.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
    Me.lnkDefineTargetAllocations.LinkColor = System.Drawing.Color.Navy
    Me.lnkDefineTargetAllocations.Location = New System.Drawing.Point(45, 21)
    Me.lnkDefineTargetAllocations.Name = "lnkDefineTargetAllocations"
    Me.lnkDefineTargetAllocations.Size = New System.Drawing.Size(266, 18)
    Me.lnkDefineTargetAllocations.TabIndex = 0
    Me.lnkDefineTargetAllocations.TabStop = True
    Me.lnkDefineTargetAllocations.Tag = ""
    Me.lnkDefineTargetAllocations.Text = "Asset Allocation Category Target Levels"
    Me.ToolTip1.SetToolTip(Me.lnkDefineTargetAllocations, "Click here to view and modify asset allocation targets")
    '
    'lnkGICSTragets
    '
    Me.lnkGICSTragets.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
    Me.lnkGICSTragets.AutoSize = True
    Me.lnkGICSTragets.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkGICSTragets.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lnkGICSTragets.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
    Me.lnkGICSTragets.LinkColor = System.Drawing.Color.Navy
    Me.lnkGICSTragets.Location = New System.Drawing.Point(45, 55)
    Me.lnkGICSTragets.Name = "lnkGICSTragets"
    Me.lnkGICSTragets.Size = New System.Drawing.Size(282, 18)
    Me.lnkGICSTragets.TabIndex = 1
    Me.lnkGICSTragets.TabStop = True
    Me.lnkGICSTragets.Tag = ""
    Me.lnkGICSTragets.Text = "Industry, Sector, Subsector Target Levels"
    Me.ToolTip1.SetToolTip(Me.lnkGICSTragets, "Click here to view or modify targets based on GICS classification")
    '
    'lnkCalendar
    '
    Me.lnkCalendar.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
    Me.lnkCalendar.AutoSize = True
    Me.lnkCalendar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkCalendar.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lnkCalendar.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
    Me.lnkCalendar.LinkColor = System.Drawing.Color.Navy
    Me.lnkCalendar.Location = New System.Drawing.Point(392, 55)
    Me.lnkCalendar.Name = "lnkCalendar"
    Me.lnkCalendar.Size = New System.Drawing.Size(64, 18)
    Me.lnkCalendar.TabIndex = 3
    Me.lnkCalendar.TabStop = True
    Me.lnkCalendar.Tag = ""
    Me.lnkCalendar.Text = "Calendar"
    Me.ToolTip1.SetToolTip(Me.lnkCalendar, "Click here to view the Calendar")
    '
    'lnkMinutesOfMeetings
    '
    Me.lnkMinutesOfMeetings.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
    Me.lnkMinutesOfMeetings.AutoSize = True
    Me.lnkMinutesOfMeetings.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkMinutesOfMeetings.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lnkMinutesOfMeetings.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
    Me.lnkMinutesOfMeetings.LinkColor = System.Drawing.Color.Navy
    Me.lnkMinutesOfMeetings.Location = New System.Drawing.Point(392, 21)
    Me.lnkMinutesOfMeetings.Name = "lnkMinutesOfMeetings"
    Me.lnkMinutesOfMeetings.Size = New System.Drawing.Size(139, 18)
    Me.lnkMinutesOfMeetings.TabIndex = 2
    Me.lnkMinutesOfMeetings.TabStop = True
    Me.lnkMinutesOfMeetings.Tag = ""
    Me.lnkMinutesOfMeetings.Text = "Minutes of Meetings"
    Me.ToolTip1.SetToolTip(Me.lnkMinutesOfMeetings, "Click here to manage Minutes of Meetings")
    '
    'chrtPlannedvsActual
    '
    Me.chrtPlannedvsActual.AllSeries.BarShape = DravoTec.WinForms.BarShape.Cylinder
    Me.chrtPlannedvsActual.AllSeries.Gallery = DravoTec.WinForms.Gallery.Bar
    Me.chrtPlannedvsActual.AllSeries.PointLabels.BackColor = System.Drawing.Color.Transparent
    Me.chrtPlannedvsActual.AllSeries.PointLabels.BorderColor = System.Drawing.Color.Transparent
    Me.chrtPlannedvsActual.AllSeries.PointLabels.Visible = True
    Me.chrtPlannedvsActual.AxisX.Title.Text = ""
    Me.chrtPlannedvsActual.AxisY.Title.Text = ""
    GradientBackground1.ColorFrom = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.chrtPlannedvsActual.Background = GradientBackground1
    Me.chrtPlannedvsActual.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.Simple, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
    Me.chrtPlannedvsActual.LegendBox.ContentLayout = DravoTec.WinForms.ContentLayout.Near
    Me.chrtPlannedvsActual.Location = New System.Drawing.Point(1, 116)
    Me.chrtPlannedvsActual.Name = "chrtPlannedvsActual"
    Me.chrtPlannedvsActual.RandomData.Series = 2
    Me.chrtPlannedvsActual.Size = New System.Drawing.Size(614, 293)
    Me.chrtPlannedvsActual.TabIndex = 4
    TitleDockable1.Font = New System.Drawing.Font("Tahoma", 8.0!)
    TitleDockable1.Text = "Planned vs Actual Investment Levels"
    Me.chrtPlannedvsActual.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable1})
    Me.chrtPlannedvsActual.View3D.Enabled = True
    '
    'ToolTip1
    '
    Me.ToolTip1.IsBalloon = True
    Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.None
    '
    'lnkMoreInfo
    '
    Me.lnkMoreInfo.AutoSize = True
    Me.lnkMoreInfo.Location = New System.Drawing.Point(529, 412)
    Me.lnkMoreInfo.Name = "lnkMoreInfo"
    Me.lnkMoreInfo.Size = New System.Drawing.Size(72, 13)
    Me.lnkMoreInfo.TabIndex = 5
    Me.lnkMoreInfo.TabStop = True
    Me.lnkMoreInfo.Text = "more details..."
    '
    'radAssetAlloc
    '
    Me.radAssetAlloc.AutoSize = True
    Me.radAssetAlloc.Checked = True
    Me.radAssetAlloc.Location = New System.Drawing.Point(18, 406)
    Me.radAssetAlloc.Name = "radAssetAlloc"
    Me.radAssetAlloc.Size = New System.Drawing.Size(105, 17)
    Me.radAssetAlloc.TabIndex = 21
    Me.radAssetAlloc.TabStop = True
    Me.radAssetAlloc.Text = "Asset Allocations"
    Me.radAssetAlloc.UseVisualStyleBackColor = True
    '
    'radGICS
    '
    Me.radGICS.AutoSize = True
    Me.radGICS.Location = New System.Drawing.Point(135, 406)
    Me.radGICS.Name = "radGICS"
    Me.radGICS.Size = New System.Drawing.Size(103, 17)
    Me.radGICS.TabIndex = 22
    Me.radGICS.Text = "GICS Categories"
    Me.radGICS.UseVisualStyleBackColor = True
    '
    'radNothing
    '
    Me.radNothing.AutoSize = True
    Me.radNothing.Location = New System.Drawing.Point(244, 406)
    Me.radNothing.Name = "radNothing"
    Me.radNothing.Size = New System.Drawing.Size(113, 17)
    Me.radNothing.TabIndex = 23
    Me.radNothing.Text = "Don't Show Charts"
    Me.radNothing.UseVisualStyleBackColor = True
    '
    'TargetAllocationsPanel
    '
    Me.AccessibleDescription = "Target Allocations && Planning"
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.GhostWhite
    Me.Controls.Add(Me.radNothing)
    Me.Controls.Add(Me.radGICS)
    Me.Controls.Add(Me.radAssetAlloc)
    Me.Controls.Add(Me.lnkMoreInfo)
    Me.Controls.Add(Me.chrtPlannedvsActual)
    Me.Controls.Add(Me.lnkMinutesOfMeetings)
    Me.Controls.Add(Me.lnkCalendar)
    Me.Controls.Add(Me.lnkGICSTragets)
    Me.Controls.Add(Me.lnkDefineTargetAllocations)
    Me.Name = "TargetAllocationsPanel"
    Me.Size = New System.Drawing.Size(615, 425)
    CType(Me.chrtPlannedvsActual, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lnkDefineTargetAllocations As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkGICSTragets As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkCalendar As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkMinutesOfMeetings As System.Windows.Forms.LinkLabel
  Friend WithEvents chrtPlannedvsActual As DravoTec.WinForms.Chart
  Friend WithEvents ToolTip1 As ManageInvestToolTip
  Friend WithEvents lnkMoreInfo As System.Windows.Forms.LinkLabel
  Friend WithEvents radAssetAlloc As System.Windows.Forms.RadioButton
  Friend WithEvents radGICS As System.Windows.Forms.RadioButton
  Friend WithEvents radNothing As System.Windows.Forms.RadioButton

End Class
