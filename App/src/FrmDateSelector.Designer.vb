<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDateSelector
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.MthCalender = New System.Windows.Forms.MonthCalendar
        Me.TTip = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        'MthCalender
        '
        Me.MthCalender.Location = New System.Drawing.Point(-1, -1)
        Me.MthCalender.Name = "MthCalender"
        Me.MthCalender.TabIndex = 0
        Me.TTip.SetToolTip(Me.MthCalender, "Click on the date you want to select.")
        '
        'TTip
        '
        '
        'FrmDateSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(176, 155)
        Me.Controls.Add(Me.MthCalender)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmDateSelector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Date"
        Me.TTip.SetToolTip(Me, "Click on the date you want to select.")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MthCalender As System.Windows.Forms.MonthCalendar
    Friend WithEvents TTip As ManageInvestToolTip
End Class
