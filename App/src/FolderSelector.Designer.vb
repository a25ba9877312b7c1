Partial Class FolderSelector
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
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents lnkBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents fbdBrowse As System.Windows.Forms.FolderBrowserDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.lnkBrowse = New System.Windows.Forms.LinkLabel()
        Me.fbdBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'txtFolder
        '
        Me.txtFolder.Location = New System.Drawing.Point(0, 0)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.ReadOnly = True
        Me.txtFolder.TabIndex = 0
        Me.txtFolder.Text = ""
        '
        'lnkBrowse
        '
        Me.lnkBrowse.Location = New System.Drawing.Point(104, 0)
        Me.lnkBrowse.Name = "lnkBrowse"
        Me.lnkBrowse.Size = New System.Drawing.Size(48, 23)
        Me.lnkBrowse.TabIndex = 1
        Me.lnkBrowse.TabStop = True
        Me.lnkBrowse.Text = "Browse"
        Me.lnkBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FolderSelector
        '
        Me.Controls.Add(Me.lnkBrowse)
        Me.Controls.Add(Me.txtFolder)
        Me.Name = "FolderSelector"
        Me.Size = New System.Drawing.Size(152, 22)
        Me.ResumeLayout(False)

    End Sub

End Class
