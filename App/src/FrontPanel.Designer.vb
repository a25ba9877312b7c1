<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrontPanel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrontPanel))
        Me.lnkStrategyAndPlanning = New System.Windows.Forms.LinkLabel
        Me.lnkManagingAssets = New System.Windows.Forms.LinkLabel
        Me.lnkManagingCash = New System.Windows.Forms.LinkLabel
        Me.lnkReportingAndAnalysis = New System.Windows.Forms.LinkLabel
        Me.lnkSetup = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lnkStrategyAndPlanning
        '
        Me.lnkStrategyAndPlanning.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkStrategyAndPlanning.AutoSize = True
        Me.lnkStrategyAndPlanning.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkStrategyAndPlanning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkStrategyAndPlanning.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkStrategyAndPlanning.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkStrategyAndPlanning.Location = New System.Drawing.Point(91, 12)
        Me.lnkStrategyAndPlanning.Name = "lnkStrategyAndPlanning"
        Me.lnkStrategyAndPlanning.Size = New System.Drawing.Size(312, 27)
        Me.lnkStrategyAndPlanning.TabIndex = 0
        Me.lnkStrategyAndPlanning.TabStop = True
        Me.lnkStrategyAndPlanning.Text = "Target Allocations && Planning"
        '
        'lnkManagingAssets
        '
        Me.lnkManagingAssets.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkManagingAssets.AutoSize = True
        Me.lnkManagingAssets.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkManagingAssets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkManagingAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkManagingAssets.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkManagingAssets.Location = New System.Drawing.Point(91, 102)
        Me.lnkManagingAssets.Name = "lnkManagingAssets"
        Me.lnkManagingAssets.Size = New System.Drawing.Size(176, 27)
        Me.lnkManagingAssets.TabIndex = 1
        Me.lnkManagingAssets.TabStop = True
        Me.lnkManagingAssets.Text = "Managing Assets"
        '
        'lnkManagingCash
        '
        Me.lnkManagingCash.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkManagingCash.AutoSize = True
        Me.lnkManagingCash.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkManagingCash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkManagingCash.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkManagingCash.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkManagingCash.Location = New System.Drawing.Point(91, 200)
        Me.lnkManagingCash.Name = "lnkManagingCash"
        Me.lnkManagingCash.Size = New System.Drawing.Size(166, 27)
        Me.lnkManagingCash.TabIndex = 2
        Me.lnkManagingCash.TabStop = True
        Me.lnkManagingCash.Text = "Managing Cash"
        '
        'lnkReportingAndAnalysis
        '
        Me.lnkReportingAndAnalysis.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkReportingAndAnalysis.AutoSize = True
        Me.lnkReportingAndAnalysis.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkReportingAndAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkReportingAndAnalysis.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkReportingAndAnalysis.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkReportingAndAnalysis.Location = New System.Drawing.Point(91, 298)
        Me.lnkReportingAndAnalysis.Name = "lnkReportingAndAnalysis"
        Me.lnkReportingAndAnalysis.Size = New System.Drawing.Size(221, 27)
        Me.lnkReportingAndAnalysis.TabIndex = 3
        Me.lnkReportingAndAnalysis.TabStop = True
        Me.lnkReportingAndAnalysis.Text = "Reporting && Analysis"
        '
        'lnkSetup
        '
        Me.lnkSetup.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkSetup.AutoSize = True
        Me.lnkSetup.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSetup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkSetup.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSetup.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lnkSetup.Location = New System.Drawing.Point(91, 396)
        Me.lnkSetup.Name = "lnkSetup"
        Me.lnkSetup.Size = New System.Drawing.Size(235, 27)
        Me.lnkSetup.TabIndex = 4
        Me.lnkSetup.TabStop = True
        Me.lnkSetup.Text = "Setup && Customization"
        Me.lnkSetup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(137, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(446, 47)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(41, 183)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(41, 85)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(41, 281)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(41, 379)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(562, 5)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(137, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(446, 47)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Record receipts, payments or journal entries, batch journals.  Define and process" & _
            " regular transactions and perform bank reconciliations."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(137, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(466, 39)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Define your strategy and target allocation levels by asset allocation category, i" & _
            "ndustries, sectors and subsectors"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(137, 329)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(446, 47)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Generate standard financial reports and a wide array of asset reports.  Analyse th" & _
            "e performance of your entity in terms of yield and compliance with stated allocat" & _
            "ion targets."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(137, 427)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(446, 47)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'FrontPanel
        '
        Me.AccessibleDescription = "Main Menu"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnkSetup)
        Me.Controls.Add(Me.lnkReportingAndAnalysis)
        Me.Controls.Add(Me.lnkManagingCash)
        Me.Controls.Add(Me.lnkManagingAssets)
        Me.Controls.Add(Me.lnkStrategyAndPlanning)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "FrontPanel"
        Me.Size = New System.Drawing.Size(616, 520)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkStrategyAndPlanning As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkManagingAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkManagingCash As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkReportingAndAnalysis As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSetup As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
