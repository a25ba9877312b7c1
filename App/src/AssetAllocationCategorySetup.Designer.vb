<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetAllocationCategorySetup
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
        Me.components = New System.ComponentModel.Container()
        Me.txtAllocationUnitName = New System.Windows.Forms.TextBox()
        Me.lnkRemove = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.dtxPlannedAllocation = New DecimalTextBox()
        Me.SuspendLayout()
        '
        'txtAllocationUnitName
        '
        Me.txtAllocationUnitName.Location = New System.Drawing.Point(3, 3)
        Me.txtAllocationUnitName.Name = "txtAllocationUnitName"
        Me.txtAllocationUnitName.Size = New System.Drawing.Size(164, 21)
        Me.txtAllocationUnitName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtAllocationUnitName, "Enter a name for this asset allocation category")
        '
        'lnkRemove
        '
        Me.lnkRemove.AutoSize = True
        Me.lnkRemove.Location = New System.Drawing.Point(281, 6)
        Me.lnkRemove.Name = "lnkRemove"
        Me.lnkRemove.Size = New System.Drawing.Size(46, 13)
        Me.lnkRemove.TabIndex = 3
        Me.lnkRemove.TabStop = True
        Me.lnkRemove.Text = "Remove"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(246, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "%"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'dtxPlannedAllocation
        '
        Me.dtxPlannedAllocation.DecimalPlaces = 2
        Me.dtxPlannedAllocation.EnforceDecimalPlaces = False
        Me.dtxPlannedAllocation.Location = New System.Drawing.Point(189, 3)
        Me.dtxPlannedAllocation.Name = "dtxPlannedAllocation"
        Me.dtxPlannedAllocation.Size = New System.Drawing.Size(58, 21)
        Me.dtxPlannedAllocation.TabIndex = 1
        Me.dtxPlannedAllocation.Text = "0.00"
        Me.dtxPlannedAllocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AssetAllocationCategorySetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtxPlannedAllocation)
        Me.Controls.Add(Me.lnkRemove)
        Me.Controls.Add(Me.txtAllocationUnitName)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AssetAllocationCategorySetup"
        Me.Size = New System.Drawing.Size(333, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAllocationUnitName As System.Windows.Forms.TextBox
    Friend WithEvents lnkRemove As System.Windows.Forms.LinkLabel
    Friend WithEvents dtxPlannedAllocation As DecimalTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip

End Class
