<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalysisDisplayLine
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

    Friend WithEvents lblLevel1 As System.Windows.Forms.Label
    Friend WithEvents lblLevel2 As System.Windows.Forms.Label
    Friend WithEvents lblLevel3 As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblLevel1 = New System.Windows.Forms.Label
        Me.lblLevel2 = New System.Windows.Forms.Label
        Me.lblLevel3 = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblLevel1
        '
        Me.lblLevel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLevel1.Location = New System.Drawing.Point(0, 0)
        Me.lblLevel1.Name = "lblLevel1"
        Me.lblLevel1.Size = New System.Drawing.Size(336, 23)
        Me.lblLevel1.TabIndex = 0
        Me.lblLevel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLevel2
        '
        Me.lblLevel2.Location = New System.Drawing.Point(16, 0)
        Me.lblLevel2.Name = "lblLevel2"
        Me.lblLevel2.Size = New System.Drawing.Size(320, 23)
        Me.lblLevel2.TabIndex = 1
        Me.lblLevel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLevel3
        '
        Me.lblLevel3.Location = New System.Drawing.Point(32, 0)
        Me.lblLevel3.Name = "lblLevel3"
        Me.lblLevel3.Size = New System.Drawing.Size(304, 23)
        Me.lblLevel3.TabIndex = 2
        Me.lblLevel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(336, 0)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(120, 23)
        Me.lblAmount.TabIndex = 3
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AnalysisDisplayLine
        '
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.lblLevel3)
        Me.Controls.Add(Me.lblLevel2)
        Me.Controls.Add(Me.lblLevel1)
        Me.Name = "AnalysisDisplayLine"
        Me.Size = New System.Drawing.Size(456, 24)
        Me.ResumeLayout(False)

    End Sub

End Class
