Partial Public Class AssetAllocationLine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtAllocationUnitName As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lnkRemove As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtAllocationUnitName = New System.Windows.Forms.TextBox()
        Me.lnkRemove = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtAllocationUnitName
        '
        Me.txtAllocationUnitName.Location = New System.Drawing.Point(0, 0)
        Me.txtAllocationUnitName.Name = "txtAllocationUnitName"
        Me.txtAllocationUnitName.Size = New System.Drawing.Size(184, 20)
        Me.txtAllocationUnitName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtAllocationUnitName, "This field shows the name of the asset allocation category")
        '
        'lnkRemove
        '
        Me.lnkRemove.Location = New System.Drawing.Point(200, 0)
        Me.lnkRemove.Name = "lnkRemove"
        Me.lnkRemove.Size = New System.Drawing.Size(56, 23)
        Me.lnkRemove.TabIndex = 1
        Me.lnkRemove.TabStop = True
        Me.lnkRemove.Text = "Remove"
        Me.lnkRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lnkRemove, "Click here to remove this category from asset allocations")
        Me.ToolTip1.IsBalloon = True
        '
        'AssetAllocationLine
        '
        Me.Controls.Add(Me.lnkRemove)
        Me.Controls.Add(Me.txtAllocationUnitName)
        Me.Name = "AssetAllocationLine"
        Me.Size = New System.Drawing.Size(264, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
