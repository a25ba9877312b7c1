<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScripForScripLine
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
        Me.lblFrom = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.dtxToNumberOfUnits = New DecimalTextBox
        Me.dclToDateOfPurchase = New DateControl
        Me.dtxFromNumberOfUnits = New DecimalTextBox
        Me.dclFromDateOfPurchase = New DateControl
        Me.SuspendLayout()
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(0, 6)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(111, 18)
        Me.lblFrom.TabIndex = 0
        Me.lblFrom.Text = "Label1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(336, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = ">>"
        '
        'lblTo
        '
        Me.lblTo.Location = New System.Drawing.Point(367, 6)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(105, 18)
        Me.lblTo.TabIndex = 4
        Me.lblTo.Text = "Label1"
        '
        'dtxToNumberOfUnits
        '
        Me.dtxToNumberOfUnits.DecimalPlaces = 4
        Me.dtxToNumberOfUnits.EnforceDecimalPlaces = False
        Me.dtxToNumberOfUnits.Location = New System.Drawing.Point(598, 3)
        Me.dtxToNumberOfUnits.Name = "dtxToNumberOfUnits"
        Me.dtxToNumberOfUnits.ReadOnly = True
        Me.dtxToNumberOfUnits.Size = New System.Drawing.Size(100, 21)
        Me.dtxToNumberOfUnits.TabIndex = 6
        Me.dtxToNumberOfUnits.Text = "0.0000"
        Me.dtxToNumberOfUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dclToDateOfPurchase
        '
        Me.dclToDateOfPurchase.DateValue = New Date(CType(0, Long))
        Me.dclToDateOfPurchase.Location = New System.Drawing.Point(478, 3)
        Me.dclToDateOfPurchase.Name = "dclToDateOfPurchase"
        Me.dclToDateOfPurchase.ReadOnly = False
        Me.dclToDateOfPurchase.SeparatorCharacter = "/"
        Me.dclToDateOfPurchase.Size = New System.Drawing.Size(128, 24)
        Me.dclToDateOfPurchase.TabIndex = 1
        Me.dclToDateOfPurchase.ToolTipText = ""
        '
        'dtxFromNumberOfUnits
        '
        Me.dtxFromNumberOfUnits.DecimalPlaces = 4
        Me.dtxFromNumberOfUnits.EnforceDecimalPlaces = False
        Me.dtxFromNumberOfUnits.Location = New System.Drawing.Point(230, 3)
        Me.dtxFromNumberOfUnits.Name = "dtxFromNumberOfUnits"
        Me.dtxFromNumberOfUnits.ReadOnly = True
        Me.dtxFromNumberOfUnits.Size = New System.Drawing.Size(100, 21)
        Me.dtxFromNumberOfUnits.TabIndex = 2
        Me.dtxFromNumberOfUnits.Text = "0.0000"
        Me.dtxFromNumberOfUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dclFromDateOfPurchase
        '
        Me.dclFromDateOfPurchase.DateValue = New Date(CType(0, Long))
        Me.dclFromDateOfPurchase.Enabled = False
        Me.dclFromDateOfPurchase.Location = New System.Drawing.Point(111, 3)
        Me.dclFromDateOfPurchase.Name = "dclFromDateOfPurchase"
        Me.dclFromDateOfPurchase.ReadOnly = True
        Me.dclFromDateOfPurchase.SeparatorCharacter = "/"
        Me.dclFromDateOfPurchase.Size = New System.Drawing.Size(128, 24)
        Me.dclFromDateOfPurchase.TabIndex = 0
        Me.dclFromDateOfPurchase.ToolTipText = ""
        '
        'ScripForScripLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtxToNumberOfUnits)
        Me.Controls.Add(Me.dclToDateOfPurchase)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtxFromNumberOfUnits)
        Me.Controls.Add(Me.dclFromDateOfPurchase)
        Me.Controls.Add(Me.lblFrom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ScripForScripLine"
        Me.Size = New System.Drawing.Size(701, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents dtxFromNumberOfUnits As DecimalTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents dclFromDateOfPurchase As DateControl
    Friend WithEvents dclToDateOfPurchase As DateControl
    Friend WithEvents dtxToNumberOfUnits As DecimalTextBox

End Class
