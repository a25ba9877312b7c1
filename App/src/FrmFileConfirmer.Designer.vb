<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFileConfirmer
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me._LstFiles = New System.Windows.Forms.ListBox
        Me._BttnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The backup holds more than one entity file. Please choose the entity to restore."
        '
        '_LstFiles
        '
        Me._LstFiles.DisplayMember = "FullName"
        Me._LstFiles.HorizontalScrollbar = True
        Me._LstFiles.Location = New System.Drawing.Point(12, 48)
        Me._LstFiles.Name = "_LstFiles"
        Me._LstFiles.Size = New System.Drawing.Size(440, 160)
        Me._LstFiles.TabIndex = 1
        '
        '_BttnOk
        '
        Me._BttnOk.Location = New System.Drawing.Point(296, 216)
        Me._BttnOk.Name = "_BttnOk"
        Me._BttnOk.Size = New System.Drawing.Size(75, 25)
        Me._BttnOk.TabIndex = 2
        Me._BttnOk.Text = "OK"
        Me._BttnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(377, 216)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FrmFileConfirmer
        '
        Me.AcceptButton = Me._BttnOk
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 253)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me._BttnOk)
        Me.Controls.Add(Me._LstFiles)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFileConfirmer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Choose Entity File"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _LstFiles As System.Windows.Forms.ListBox
    Friend WithEvents _BttnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
