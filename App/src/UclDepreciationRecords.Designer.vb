Partial Class UclDepreciationRecords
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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Friend WithEvents PnlShowGround As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PnlShowGround = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'PnlShowGround
        '
        Me.PnlShowGround.AutoScroll = True
        Me.PnlShowGround.Location = New System.Drawing.Point(12, 8)
        Me.PnlShowGround.Name = "PnlShowGround"
        Me.PnlShowGround.Size = New System.Drawing.Size(760, 488)
        Me.PnlShowGround.TabIndex = 8
        '
        'UclDepreciationRecords
        '
        Me.Controls.Add(Me.PnlShowGround)
        Me.Name = "UclDepreciationRecords"
        Me.Size = New System.Drawing.Size(784, 512)
        Me.ResumeLayout(False)

    End Sub

End Class
