Partial Class AllocationPercentageLine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.lblAllocationCategoryName = New System.Windows.Forms.Label
        Me.vtxPercentage = New DecimalTextBox
        Me.SuspendLayout()
        '
        'lblAllocationCategoryName
        '
        Me.lblAllocationCategoryName.Location = New System.Drawing.Point(0, 0)
        Me.lblAllocationCategoryName.Name = "lblAllocationCategoryName"
        Me.lblAllocationCategoryName.Size = New System.Drawing.Size(222, 23)
        Me.lblAllocationCategoryName.TabIndex = 0
        Me.lblAllocationCategoryName.Text = "Label1"
        Me.lblAllocationCategoryName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'vtxPercentage
        '
        Me.vtxPercentage.DecimalPlaces = 2
        Me.vtxPercentage.EnforceDecimalPlaces = False
        Me.vtxPercentage.Location = New System.Drawing.Point(216, 0)
        Me.vtxPercentage.Name = "vtxPercentage"
        Me.vtxPercentage.Size = New System.Drawing.Size(56, 20)
        Me.vtxPercentage.TabIndex = 1
        Me.vtxPercentage.Text = "0.00"
        Me.vtxPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AllocationPercentageLine
        '
        Me.Controls.Add(Me.vtxPercentage)
        Me.Controls.Add(Me.lblAllocationCategoryName)
        Me.Name = "AllocationPercentageLine"
        Me.Size = New System.Drawing.Size(280, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAllocationCategoryName As System.Windows.Forms.Label
    Friend WithEvents vtxPercentage As DecimalTextBox

End Class
