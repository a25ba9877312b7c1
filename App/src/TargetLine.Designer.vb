<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TargetLine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents dtxTolerance As DecimalTextBox
    Friend WithEvents dtxPercentage As DecimalTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCategory = New System.Windows.Forms.Label
        Me.dtxTolerance = New DecimalTextBox
        Me.dtxPercentage = New DecimalTextBox
        Me.SuspendLayout()
        '
        'lblCategory
        '
        Me.lblCategory.Location = New System.Drawing.Point(5, 1)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(160, 23)
        Me.lblCategory.TabIndex = 0
        Me.lblCategory.Text = "lblCategory"
        '
        'dtxTolerance
        '
        Me.dtxTolerance.DecimalPlaces = 2
        Me.dtxTolerance.EnforceDecimalPlaces = False
        Me.dtxTolerance.Location = New System.Drawing.Point(232, 2)
        Me.dtxTolerance.Name = "dtxTolerance"
        Me.dtxTolerance.Size = New System.Drawing.Size(50, 20)
        Me.dtxTolerance.TabIndex = 1
        Me.dtxTolerance.Text = "0.00"
        Me.dtxTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxPercentage
        '
        Me.dtxPercentage.DecimalPlaces = 2
        Me.dtxPercentage.EnforceDecimalPlaces = False
        Me.dtxPercentage.Location = New System.Drawing.Point(176, 1)
        Me.dtxPercentage.Name = "dtxPercentage"
        Me.dtxPercentage.Size = New System.Drawing.Size(50, 20)
        Me.dtxPercentage.TabIndex = 0
        Me.dtxPercentage.Text = "0.00"
        Me.dtxPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TargetLine
        '
        Me.Controls.Add(Me.dtxPercentage)
        Me.Controls.Add(Me.dtxTolerance)
        Me.Controls.Add(Me.lblCategory)
        Me.Name = "TargetLine"
        Me.Size = New System.Drawing.Size(288, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
