<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ManageAssetsPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Me.lnkRevaluations = New System.Windows.Forms.LinkLabel
        Me.lnkDepreciation = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlAddManage = New System.Windows.Forms.Panel
        Me.pnlSell = New System.Windows.Forms.Panel
        Me.chrtAssetValues = New DravoTec.WinForms.Chart
        Me.lnkCapitalReturn = New System.Windows.Forms.LinkLabel
        Me.lnkSplit = New System.Windows.Forms.LinkLabel
        Me.lnkScripForScripRollover = New System.Windows.Forms.LinkLabel
        Me.lnkBonusUnits = New System.Windows.Forms.LinkLabel
        Me.lnkMoreDetailSpending = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        CType(Me.chrtAssetValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkRevaluations
        '
        Me.lnkRevaluations.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkRevaluations.AutoSize = True
        Me.lnkRevaluations.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRevaluations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkRevaluations.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkRevaluations.LinkColor = System.Drawing.Color.Navy
        Me.lnkRevaluations.Location = New System.Drawing.Point(461, 127)
        Me.lnkRevaluations.Name = "lnkRevaluations"
        Me.lnkRevaluations.Size = New System.Drawing.Size(107, 18)
        Me.lnkRevaluations.TabIndex = 6
        Me.lnkRevaluations.TabStop = True
        Me.lnkRevaluations.Text = "Revalue Assets"
        Me.ToolTip1.SetToolTip(Me.lnkRevaluations, "Click here to Revalue Assets ")
        '
        'lnkDepreciation
        '
        Me.lnkDepreciation.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkDepreciation.AutoSize = True
        Me.lnkDepreciation.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDepreciation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkDepreciation.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkDepreciation.LinkColor = System.Drawing.Color.Navy
        Me.lnkDepreciation.Location = New System.Drawing.Point(461, 155)
        Me.lnkDepreciation.Name = "lnkDepreciation"
        Me.lnkDepreciation.Size = New System.Drawing.Size(142, 18)
        Me.lnkDepreciation.TabIndex = 7
        Me.lnkDepreciation.TabStop = True
        Me.lnkDepreciation.Text = "Process Depreciation"
        Me.ToolTip1.SetToolTip(Me.lnkDepreciation, "Click here to Process Depreciation")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 18)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Add or Manage Assets"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(244, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 18)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Sell Assets"
        '
        'pnlAddManage
        '
        Me.pnlAddManage.AutoScroll = True
        Me.pnlAddManage.Location = New System.Drawing.Point(15, 43)
        Me.pnlAddManage.Name = "pnlAddManage"
        Me.pnlAddManage.Size = New System.Drawing.Size(226, 177)
        Me.pnlAddManage.TabIndex = 0
        '
        'pnlSell
        '
        Me.pnlSell.AutoScroll = True
        Me.pnlSell.Location = New System.Drawing.Point(247, 43)
        Me.pnlSell.Name = "pnlSell"
        Me.pnlSell.Size = New System.Drawing.Size(209, 177)
        Me.pnlSell.TabIndex = 1
        '
        'chrtAssetValues
        '
        CType(Me.chrtAssetValues.AllSeries, DravoTec.WinForms.PointAttributes).MarkerShape = DravoTec.WinForms.MarkerShape.None
        CType(Me.chrtAssetValues.AxisX, DravoTec.WinForms.Axis).Title.Text = ""
        CType(Me.chrtAssetValues.AxisY, DravoTec.WinForms.Axis).LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Currency
        CType(Me.chrtAssetValues.AxisY, DravoTec.WinForms.Axis).Title.Text = ""
        GradientBackground1.ColorFrom = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chrtAssetValues.Background = GradientBackground1
        Me.chrtAssetValues.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        CType(Me.chrtAssetValues.LegendBox, DravoTec.WinForms.DockableBar).Visible = False
        Me.chrtAssetValues.Location = New System.Drawing.Point(3, 232)
        Me.chrtAssetValues.Name = "chrtAssetValues"
        Me.chrtAssetValues.RandomData.Series = 2
        Me.chrtAssetValues.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Trend
        Me.chrtAssetValues.Size = New System.Drawing.Size(609, 190)
        Me.chrtAssetValues.TabIndex = 45
        TitleDockable1.Text = "Market Value of Assets"
        Me.chrtAssetValues.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable1})
        '
        'lnkCapitalReturn
        '
        Me.lnkCapitalReturn.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkCapitalReturn.AutoSize = True
        Me.lnkCapitalReturn.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCapitalReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkCapitalReturn.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkCapitalReturn.LinkColor = System.Drawing.Color.Navy
        Me.lnkCapitalReturn.Location = New System.Drawing.Point(461, 99)
        Me.lnkCapitalReturn.Name = "lnkCapitalReturn"
        Me.lnkCapitalReturn.Size = New System.Drawing.Size(98, 18)
        Me.lnkCapitalReturn.TabIndex = 5
        Me.lnkCapitalReturn.TabStop = True
        Me.lnkCapitalReturn.Text = "Capital Return"
        Me.ToolTip1.SetToolTip(Me.lnkCapitalReturn, "Click here to process a Capital Return")
        '
        'lnkSplit
        '
        Me.lnkSplit.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkSplit.AutoSize = True
        Me.lnkSplit.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSplit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkSplit.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkSplit.LinkColor = System.Drawing.Color.Navy
        Me.lnkSplit.Location = New System.Drawing.Point(461, 70)
        Me.lnkSplit.Name = "lnkSplit"
        Me.lnkSplit.Size = New System.Drawing.Size(132, 18)
        Me.lnkSplit.TabIndex = 4
        Me.lnkSplit.TabStop = True
        Me.lnkSplit.Text = "Split / Consolidation"
        Me.ToolTip1.SetToolTip(Me.lnkSplit, "Click here to process a Split or Consolidation")
        '
        'lnkScripForScripRollover
        '
        Me.lnkScripForScripRollover.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkScripForScripRollover.AutoSize = True
        Me.lnkScripForScripRollover.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkScripForScripRollover.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkScripForScripRollover.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkScripForScripRollover.LinkColor = System.Drawing.Color.Navy
        Me.lnkScripForScripRollover.Location = New System.Drawing.Point(461, 42)
        Me.lnkScripForScripRollover.Name = "lnkScripForScripRollover"
        Me.lnkScripForScripRollover.Size = New System.Drawing.Size(151, 18)
        Me.lnkScripForScripRollover.TabIndex = 3
        Me.lnkScripForScripRollover.TabStop = True
        Me.lnkScripForScripRollover.Text = "Scrip for Scrip Rollover"
        Me.ToolTip1.SetToolTip(Me.lnkScripForScripRollover, "Click here to process a Scrip for Scrip Rollover")
        '
        'lnkBonusUnits
        '
        Me.lnkBonusUnits.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkBonusUnits.AutoSize = True
        Me.lnkBonusUnits.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBonusUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkBonusUnits.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkBonusUnits.LinkColor = System.Drawing.Color.Navy
        Me.lnkBonusUnits.Location = New System.Drawing.Point(461, 15)
        Me.lnkBonusUnits.Name = "lnkBonusUnits"
        Me.lnkBonusUnits.Size = New System.Drawing.Size(85, 18)
        Me.lnkBonusUnits.TabIndex = 2
        Me.lnkBonusUnits.TabStop = True
        Me.lnkBonusUnits.Text = "Bonus Units"
        Me.ToolTip1.SetToolTip(Me.lnkBonusUnits, "Click here to record the receipt of Bonus Units")
        '
        'lnkMoreDetailSpending
        '
        Me.lnkMoreDetailSpending.AutoSize = True
        Me.lnkMoreDetailSpending.Location = New System.Drawing.Point(516, 412)
        Me.lnkMoreDetailSpending.Name = "lnkMoreDetailSpending"
        Me.lnkMoreDetailSpending.Size = New System.Drawing.Size(77, 13)
        Me.lnkMoreDetailSpending.TabIndex = 8
        Me.lnkMoreDetailSpending.TabStop = True
        Me.lnkMoreDetailSpending.Text = "more details..."
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.None
        '
        'ManageAssetsPanel
        '
        Me.AccessibleDescription = "Manage Assets"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.lnkMoreDetailSpending)
        Me.Controls.Add(Me.lnkCapitalReturn)
        Me.Controls.Add(Me.lnkSplit)
        Me.Controls.Add(Me.lnkScripForScripRollover)
        Me.Controls.Add(Me.lnkBonusUnits)
        Me.Controls.Add(Me.chrtAssetValues)
        Me.Controls.Add(Me.pnlSell)
        Me.Controls.Add(Me.pnlAddManage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnkDepreciation)
        Me.Controls.Add(Me.lnkRevaluations)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ManageAssetsPanel"
        Me.Size = New System.Drawing.Size(615, 425)
        CType(Me.chrtAssetValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkRevaluations As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDepreciation As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlAddManage As System.Windows.Forms.Panel
    Friend WithEvents pnlSell As System.Windows.Forms.Panel
    Friend WithEvents chrtAssetValues As DravoTec.WinForms.Chart
    Friend WithEvents lnkCapitalReturn As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSplit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkScripForScripRollover As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBonusUnits As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMoreDetailSpending As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
End Class
