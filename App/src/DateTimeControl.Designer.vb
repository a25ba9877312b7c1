Option Explicit On
Option Strict On

Partial Class DateTimeControl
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

    Friend WithEvents DcControl As DateControl
    Friend WithEvents VtxHoursControl As ValidText
    Friend WithEvents VtxMinutesControl As ValidText
    Friend WithEvents VtxSecondsControl As ValidText
    Friend WithEvents lblDivider As System.Windows.Forms.Label
    Friend WithEvents lblSeparatorOne As System.Windows.Forms.Label
    Friend WithEvents lblSeparatorTwo As System.Windows.Forms.Label
    Friend WithEvents ttlDateControl As ManageInvestToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DcControl = New DateControl
        Me.lblDivider = New System.Windows.Forms.Label
        Me.lblSeparatorOne = New System.Windows.Forms.Label
        Me.lblSeparatorTwo = New System.Windows.Forms.Label
        Me.VtxHoursControl = New ValidText
        Me.VtxMinutesControl = New ValidText
        Me.VtxSecondsControl = New ValidText
        Me.ttlDateControl = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        'DcControl
        '
        Me.DcControl.DateValue = New Date(CType(0, Long))
        Me.DcControl.Location = New System.Drawing.Point(0, 0)
        Me.DcControl.Name = "DcControl"
        Me.DcControl.ReadOnly = False
        Me.DcControl.SeparatorCharacter = "/"
        Me.DcControl.Size = New System.Drawing.Size(112, 24)
        Me.DcControl.TabIndex = 0
        Me.DcControl.ToolTipText = ""
        '
        'lblDivider
        '
        Me.lblDivider.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDivider.Location = New System.Drawing.Point(120, -8)
        Me.lblDivider.Name = "lblDivider"
        Me.lblDivider.Size = New System.Drawing.Size(8, 23)
        Me.lblDivider.TabIndex = 1
        Me.lblDivider.Text = "  __  "
        Me.lblDivider.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSeparatorOne
        '
        Me.lblSeparatorOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparatorOne.Location = New System.Drawing.Point(160, 0)
        Me.lblSeparatorOne.Name = "lblSeparatorOne"
        Me.lblSeparatorOne.Size = New System.Drawing.Size(8, 23)
        Me.lblSeparatorOne.TabIndex = 3
        Me.lblSeparatorOne.Text = ":"
        Me.lblSeparatorOne.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSeparatorTwo
        '
        Me.lblSeparatorTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparatorTwo.Location = New System.Drawing.Point(192, 0)
        Me.lblSeparatorTwo.Name = "lblSeparatorTwo"
        Me.lblSeparatorTwo.Size = New System.Drawing.Size(8, 23)
        Me.lblSeparatorTwo.TabIndex = 5
        Me.lblSeparatorTwo.Text = ":"
        Me.lblSeparatorTwo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'VtxHoursControl
        '
        Me.VtxHoursControl.FieldReference = Nothing
        Me.VtxHoursControl.Location = New System.Drawing.Point(136, 0)
        Me.VtxHoursControl.MaskEdit = ""
        Me.VtxHoursControl.MaxLength = 2
        Me.VtxHoursControl.Name = "VtxHoursControl"
        Me.VtxHoursControl.RegExPattern = ValidText.RegularExpressionModes.Custom
        Me.VtxHoursControl.Required = False
        Me.VtxHoursControl.ShowErrorIcon = False
        Me.VtxHoursControl.Size = New System.Drawing.Size(20, 20)
        Me.VtxHoursControl.TabIndex = 1
        Me.VtxHoursControl.Text = ""
        Me.VtxHoursControl.ValidationMode = ValidText.ValidationModes.None
        Me.VtxHoursControl.ValidText = Nothing
        '
        'VtxMinutesControl
        '
        Me.VtxMinutesControl.FieldReference = Nothing
        Me.VtxMinutesControl.Location = New System.Drawing.Point(168, 0)
        Me.VtxMinutesControl.MaskEdit = ""
        Me.VtxMinutesControl.MaxLength = 2
        Me.VtxMinutesControl.Name = "VtxMinutesControl"
        Me.VtxMinutesControl.RegExPattern = ValidText.RegularExpressionModes.Custom
        Me.VtxMinutesControl.Required = False
        Me.VtxMinutesControl.ShowErrorIcon = False
        Me.VtxMinutesControl.Size = New System.Drawing.Size(20, 20)
        Me.VtxMinutesControl.TabIndex = 2
        Me.VtxMinutesControl.Text = ""
        Me.VtxMinutesControl.ValidationMode = ValidText.ValidationModes.None
        Me.VtxMinutesControl.ValidText = Nothing
        '
        'VtxSecondsControl
        '
        Me.VtxSecondsControl.FieldReference = Nothing
        Me.VtxSecondsControl.Location = New System.Drawing.Point(200, 0)
        Me.VtxSecondsControl.MaskEdit = ""
        Me.VtxSecondsControl.MaxLength = 2
        Me.VtxSecondsControl.Name = "VtxSecondsControl"
        Me.VtxSecondsControl.RegExPattern = ValidText.RegularExpressionModes.Custom
        Me.VtxSecondsControl.Required = False
        Me.VtxSecondsControl.ShowErrorIcon = False
        Me.VtxSecondsControl.Size = New System.Drawing.Size(20, 20)
        Me.VtxSecondsControl.TabIndex = 3
        Me.VtxSecondsControl.Text = ""
        Me.VtxSecondsControl.ValidationMode = ValidText.ValidationModes.None
        Me.VtxSecondsControl.ValidText = Nothing
        '
        'DateTimeControl
        '
        Me.Controls.Add(Me.VtxSecondsControl)
        Me.Controls.Add(Me.VtxMinutesControl)
        Me.Controls.Add(Me.VtxHoursControl)
        Me.Controls.Add(Me.lblSeparatorTwo)
        Me.Controls.Add(Me.lblSeparatorOne)
        Me.Controls.Add(Me.lblDivider)
        Me.Controls.Add(Me.DcControl)
        Me.Name = "DateTimeControl"
        Me.Size = New System.Drawing.Size(224, 24)
        Me.ResumeLayout(False)

    End Sub

End Class
