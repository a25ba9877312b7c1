<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetParentSelector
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

    Friend WithEvents _Lbl As System.Windows.Forms.Label
    Friend WithEvents _Tbx As System.Windows.Forms.TextBox
    Friend WithEvents _LnkBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents _LnkReset As System.Windows.Forms.LinkLabel
    Friend WithEvents _ToolTip As ManageInvestToolTip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._Lbl = New System.Windows.Forms.Label
        Me._Tbx = New System.Windows.Forms.TextBox
        Me._LnkBrowse = New System.Windows.Forms.LinkLabel
        Me._LnkReset = New System.Windows.Forms.LinkLabel
        Me._ToolTip = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        '_Lbl
        '
        Me._Lbl.Location = New System.Drawing.Point(0, 4)
        Me._Lbl.Name = "_Lbl"
        Me._Lbl.Size = New System.Drawing.Size(120, 23)
        Me._Lbl.TabIndex = 0
        Me._Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Tbx
        '
        Me._Tbx.Location = New System.Drawing.Point(120, 6)
        Me._Tbx.Name = "_Tbx"
        Me._Tbx.ReadOnly = True
        Me._Tbx.Size = New System.Drawing.Size(150, 20)
        Me._Tbx.TabIndex = 1
        '
        '_LnkBrowse
        '
        Me._LnkBrowse.AutoSize = True
        Me._LnkBrowse.Location = New System.Drawing.Point(276, 9)
        Me._LnkBrowse.Name = "_LnkBrowse"
        Me._LnkBrowse.TabIndex = 2
        Me._LnkBrowse.TabStop = True
        Me._LnkBrowse.Text = "Browse"
        '
        '_LnkReset
        '
        Me._LnkReset.AutoSize = True
        Me._LnkReset.Location = New System.Drawing.Point(324, 9)
        Me._LnkReset.Name = "_LnkReset"
        Me._LnkReset.TabIndex = 3
        Me._LnkReset.TabStop = True
        Me._LnkReset.Text = "Reset"
        '
        'AssetParentSelector
        '
        Me.Controls.Add(Me._LnkReset)
        Me.Controls.Add(Me._LnkBrowse)
        Me.Controls.Add(Me._Tbx)
        Me.Controls.Add(Me._Lbl)
        Me.Name = "AssetParentSelector"
        Me.Size = New System.Drawing.Size(366, 32)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
