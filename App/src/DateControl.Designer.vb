Partial Class DateControl
    Inherits System.Windows.Forms.UserControl

    'DateControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents vtxDay As ValidText
    Friend WithEvents lblSeparatorOne As System.Windows.Forms.Label
    Friend WithEvents vtxMonth As ValidText
    Friend WithEvents lblSeparatorTwo As System.Windows.Forms.Label
    Friend WithEvents vtxYear As ValidText

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblSeparatorOne = New System.Windows.Forms.Label
        Me.CtexMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TodayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StartFinancialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EndFinancialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblSeparatorTwo = New System.Windows.Forms.Label
        Me.ttlDateControl = New ManageInvestToolTip(Me.components)
        Me.vtxYear = New ValidText
        Me.vtxMonth = New ValidText
        Me.vtxDay = New ValidText
        Me.lblSeparatorThree = New System.Windows.Forms.Label
        Me.CtexMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSeparatorOne
        '
        Me.lblSeparatorOne.ContextMenuStrip = Me.CtexMenu
        Me.lblSeparatorOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparatorOne.Location = New System.Drawing.Point(24, 0)
        Me.lblSeparatorOne.Name = "lblSeparatorOne"
        Me.lblSeparatorOne.Size = New System.Drawing.Size(16, 20)
        Me.lblSeparatorOne.TabIndex = 1
        Me.lblSeparatorOne.Text = "/"
        Me.lblSeparatorOne.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CtexMenu
        '
        Me.CtexMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodayToolStripMenuItem, Me.StartFinancialToolStripMenuItem, Me.EndFinancialToolStripMenuItem, Me.SelectDateToolStripMenuItem})
        Me.CtexMenu.Name = "CtexMenu"
        Me.CtexMenu.Size = New System.Drawing.Size(154, 114)
        '
        'TodayToolStripMenuItem
        '
        Me.TodayToolStripMenuItem.Name = "TodayToolStripMenuItem"
        Me.TodayToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.TodayToolStripMenuItem.Text = "&Today"
        '
        'StartFinancialToolStripMenuItem
        '
        Me.StartFinancialToolStripMenuItem.Name = "StartFinancialToolStripMenuItem"
        Me.StartFinancialToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.StartFinancialToolStripMenuItem.Text = "Start Financial"
        '
        'EndFinancialToolStripMenuItem
        '
        Me.EndFinancialToolStripMenuItem.Name = "EndFinancialToolStripMenuItem"
        Me.EndFinancialToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.EndFinancialToolStripMenuItem.Text = "End Financial"
        '
        'SelectDateToolStripMenuItem
        '
        Me.SelectDateToolStripMenuItem.Name = "SelectDateToolStripMenuItem"
        Me.SelectDateToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SelectDateToolStripMenuItem.Text = "Select Date"
        '
        'lblSeparatorTwo
        '
        Me.lblSeparatorTwo.ContextMenuStrip = Me.CtexMenu
        Me.lblSeparatorTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparatorTwo.Location = New System.Drawing.Point(64, 0)
        Me.lblSeparatorTwo.Name = "lblSeparatorTwo"
        Me.lblSeparatorTwo.Size = New System.Drawing.Size(16, 20)
        Me.lblSeparatorTwo.TabIndex = 3
        Me.lblSeparatorTwo.Text = "/"
        Me.lblSeparatorTwo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ttlDateControl
        '
        Me.ttlDateControl.IsBalloon = True
        '
        'vtxYear
        '
        Me.vtxYear.BackColor = System.Drawing.SystemColors.Window
        Me.vtxYear.ContextMenuStrip = Me.CtexMenu
        Me.vtxYear.FieldReference = Nothing
        Me.vtxYear.Location = New System.Drawing.Point(80, 0)
        Me.vtxYear.MaskEdit = ""
        Me.vtxYear.MaxLength = 4
        Me.vtxYear.Name = "vtxYear"
        Me.vtxYear.RegExPattern = ValidText.RegularExpressionModes.Custom
        Me.vtxYear.Required = False
        Me.vtxYear.ShowErrorIcon = False
        Me.vtxYear.Size = New System.Drawing.Size(32, 20)
        Me.vtxYear.TabIndex = 4
        Me.vtxYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttlDateControl.SetToolTip(Me.vtxYear, "Year")
        Me.vtxYear.ValidationMode = ValidText.ValidationModes.Numbers
        Me.vtxYear.ValidChars = " 0123456789"
        '
        'vtxMonth
        '
        Me.vtxMonth.BackColor = System.Drawing.SystemColors.Window
        Me.vtxMonth.ContextMenuStrip = Me.CtexMenu
        Me.vtxMonth.FieldReference = Nothing
        Me.vtxMonth.Location = New System.Drawing.Point(40, 0)
        Me.vtxMonth.MaskEdit = ""
        Me.vtxMonth.MaxLength = 2
        Me.vtxMonth.Name = "vtxMonth"
        Me.vtxMonth.RegExPattern = ValidText.RegularExpressionModes.Custom
        Me.vtxMonth.Required = False
        Me.vtxMonth.ShowErrorIcon = False
        Me.vtxMonth.Size = New System.Drawing.Size(24, 20)
        Me.vtxMonth.TabIndex = 2
        Me.vtxMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttlDateControl.SetToolTip(Me.vtxMonth, "Month")
        Me.vtxMonth.ValidationMode = ValidText.ValidationModes.Numbers
        Me.vtxMonth.ValidChars = " 0123456789"
        '
        'vtxDay
        '
        Me.vtxDay.BackColor = System.Drawing.SystemColors.Window
        Me.vtxDay.ContextMenuStrip = Me.CtexMenu
        Me.vtxDay.FieldReference = Nothing
        Me.vtxDay.Location = New System.Drawing.Point(0, 0)
        Me.vtxDay.MaskEdit = ""
        Me.vtxDay.MaxLength = 2
        Me.vtxDay.Name = "vtxDay"
        Me.vtxDay.RegExPattern = ValidText.RegularExpressionModes.Custom
        Me.vtxDay.Required = False
        Me.vtxDay.ShowErrorIcon = False
        Me.vtxDay.Size = New System.Drawing.Size(24, 20)
        Me.vtxDay.TabIndex = 0
        Me.vtxDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttlDateControl.SetToolTip(Me.vtxDay, "Day")
        Me.vtxDay.ValidationMode = ValidText.ValidationModes.Numbers
        Me.vtxDay.ValidChars = " 0123456789"
        '
        'lblSeparatorThree
        '
        Me.lblSeparatorThree.ContextMenuStrip = Me.CtexMenu
        Me.lblSeparatorThree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparatorThree.Location = New System.Drawing.Point(112, 0)
        Me.lblSeparatorThree.Name = "lblSeparatorThree"
        Me.lblSeparatorThree.Size = New System.Drawing.Size(16, 20)
        Me.lblSeparatorThree.TabIndex = 5
        Me.lblSeparatorThree.Text = "/"
        Me.lblSeparatorThree.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblSeparatorThree.Visible = False
        '
        'DateControl
        '
        Me.ContextMenuStrip = Me.CtexMenu
        Me.Controls.Add(Me.lblSeparatorThree)
        Me.Controls.Add(Me.vtxYear)
        Me.Controls.Add(Me.lblSeparatorTwo)
        Me.Controls.Add(Me.vtxMonth)
        Me.Controls.Add(Me.lblSeparatorOne)
        Me.Controls.Add(Me.vtxDay)
        Me.Name = "DateControl"
        Me.Size = New System.Drawing.Size(128, 24)
        Me.CtexMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CtexMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TodayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartFinancialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndFinancialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSeparatorThree As System.Windows.Forms.Label
    Friend WithEvents ttlDateControl As ManageInvestToolTip

End Class
