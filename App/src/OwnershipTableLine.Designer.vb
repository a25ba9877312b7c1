<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OwnershipTableLine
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

    Friend WithEvents lblInvestorName As System.Windows.Forms.Label
    Friend WithEvents dtxInvestorPercentage As DecimalTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInvestorName = New System.Windows.Forms.Label
        Me.dtxInvestorPercentage = New DecimalTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblInvestorName
        '
        Me.lblInvestorName.Location = New System.Drawing.Point(0, 0)
        Me.lblInvestorName.Name = "lblInvestorName"
        Me.lblInvestorName.Size = New System.Drawing.Size(200, 23)
        Me.lblInvestorName.TabIndex = 0
        Me.lblInvestorName.Text = "Label1"
        Me.lblInvestorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtxInvestorPercentage
        '
        Me.dtxInvestorPercentage.DecimalPlaces = 2
        Me.dtxInvestorPercentage.EnforceDecimalPlaces = False
        Me.dtxInvestorPercentage.Location = New System.Drawing.Point(200, 0)
        Me.dtxInvestorPercentage.Name = "dtxInvestorPercentage"
        Me.dtxInvestorPercentage.Size = New System.Drawing.Size(96, 20)
        Me.dtxInvestorPercentage.TabIndex = 0
        Me.dtxInvestorPercentage.Text = "0.00"
        Me.dtxInvestorPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(296, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OwnershipTableLine
        '
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtxInvestorPercentage)
        Me.Controls.Add(Me.lblInvestorName)
        Me.Name = "OwnershipTableLine"
        Me.Size = New System.Drawing.Size(312, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
