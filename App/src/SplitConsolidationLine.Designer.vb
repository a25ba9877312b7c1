Option Strict On

Partial Class SplitConsolidationLine
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents lblAssetID As System.Windows.Forms.Label
    Friend WithEvents lblAssetDesc As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfUnitsBefore As System.Windows.Forms.Label
    Friend WithEvents lblCostBasePerUnitBefore As System.Windows.Forms.Label
    Friend WithEvents lblNUmberOfUnitsAfter As System.Windows.Forms.Label
    Friend WithEvents lblCostBasePerUnitAfter As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblAssetID = New System.Windows.Forms.Label
        Me.lblAssetDesc = New System.Windows.Forms.Label
        Me.lblNumberOfUnitsBefore = New System.Windows.Forms.Label
        Me.lblCostBasePerUnitBefore = New System.Windows.Forms.Label
        Me.lblNUmberOfUnitsAfter = New System.Windows.Forms.Label
        Me.lblCostBasePerUnitAfter = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblAssetID
        '
        Me.lblAssetID.Location = New System.Drawing.Point(0, 0)
        Me.lblAssetID.Name = "lblAssetID"
        Me.lblAssetID.Size = New System.Drawing.Size(64, 23)
        Me.lblAssetID.TabIndex = 0
        Me.lblAssetID.Text = "Label1"
        Me.lblAssetID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAssetDesc
        '
        Me.lblAssetDesc.Location = New System.Drawing.Point(72, 0)
        Me.lblAssetDesc.Name = "lblAssetDesc"
        Me.lblAssetDesc.Size = New System.Drawing.Size(120, 23)
        Me.lblAssetDesc.TabIndex = 1
        Me.lblAssetDesc.Text = "Label1"
        Me.lblAssetDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNumberOfUnitsBefore
        '
        Me.lblNumberOfUnitsBefore.Location = New System.Drawing.Point(200, 0)
        Me.lblNumberOfUnitsBefore.Name = "lblNumberOfUnitsBefore"
        Me.lblNumberOfUnitsBefore.Size = New System.Drawing.Size(96, 23)
        Me.lblNumberOfUnitsBefore.TabIndex = 2
        Me.lblNumberOfUnitsBefore.Text = "Label1"
        Me.lblNumberOfUnitsBefore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostBasePerUnitBefore
        '
        Me.lblCostBasePerUnitBefore.Location = New System.Drawing.Point(304, 0)
        Me.lblCostBasePerUnitBefore.Name = "lblCostBasePerUnitBefore"
        Me.lblCostBasePerUnitBefore.Size = New System.Drawing.Size(96, 23)
        Me.lblCostBasePerUnitBefore.TabIndex = 3
        Me.lblCostBasePerUnitBefore.Text = "Label1"
        Me.lblCostBasePerUnitBefore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNUmberOfUnitsAfter
        '
        Me.lblNUmberOfUnitsAfter.Location = New System.Drawing.Point(448, 0)
        Me.lblNUmberOfUnitsAfter.Name = "lblNUmberOfUnitsAfter"
        Me.lblNUmberOfUnitsAfter.Size = New System.Drawing.Size(96, 23)
        Me.lblNUmberOfUnitsAfter.TabIndex = 4
        Me.lblNUmberOfUnitsAfter.Text = "Label1"
        Me.lblNUmberOfUnitsAfter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostBasePerUnitAfter
        '
        Me.lblCostBasePerUnitAfter.Location = New System.Drawing.Point(552, 0)
        Me.lblCostBasePerUnitAfter.Name = "lblCostBasePerUnitAfter"
        Me.lblCostBasePerUnitAfter.Size = New System.Drawing.Size(96, 23)
        Me.lblCostBasePerUnitAfter.TabIndex = 5
        Me.lblCostBasePerUnitAfter.Text = "Label1"
        Me.lblCostBasePerUnitAfter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SplitConsolidationLine
        '
        Me.Controls.Add(Me.lblCostBasePerUnitAfter)
        Me.Controls.Add(Me.lblNUmberOfUnitsAfter)
        Me.Controls.Add(Me.lblCostBasePerUnitBefore)
        Me.Controls.Add(Me.lblNumberOfUnitsBefore)
        Me.Controls.Add(Me.lblAssetDesc)
        Me.Controls.Add(Me.lblAssetID)
        Me.Name = "SplitConsolidationLine"
        Me.Size = New System.Drawing.Size(664, 24)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
