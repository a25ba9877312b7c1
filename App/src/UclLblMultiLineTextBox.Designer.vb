Partial Class UclLblMultiLineTextBox
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents Lbl As System.Windows.Forms.Label
    Friend WithEvents TxtBox As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Lbl = New System.Windows.Forms.Label
        Me.TxtBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Lbl
        '
        Me.Lbl.Location = New System.Drawing.Point(8, 8)
        Me.Lbl.Name = "Lbl"
        Me.Lbl.Size = New System.Drawing.Size(56, 32)
        Me.Lbl.TabIndex = 0
        Me.Lbl.Text = "Label1"
        '
        'TxtBox
        '
        Me.TxtBox.Location = New System.Drawing.Point(64, 8)
        Me.TxtBox.Multiline = True
        Me.TxtBox.Name = "TxtBox"
        Me.TxtBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtBox.Size = New System.Drawing.Size(680, 32)
        Me.TxtBox.TabIndex = 0
        '
        'UclLblMultiLineTextBox
        '
        Me.Controls.Add(Me.TxtBox)
        Me.Controls.Add(Me.Lbl)
        Me.Name = "UclLblMultiLineTextBox"
        Me.Size = New System.Drawing.Size(750, 48)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
