Partial Class AccountLine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents lnkBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents atxAccount As AutoTextBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lnkBrowse = New System.Windows.Forms.LinkLabel
        Me.atxAccount = New AutoTextBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lnkBrowse
        '
        Me.lnkBrowse.Location = New System.Drawing.Point(200, 0)
        Me.lnkBrowse.Name = "lnkBrowse"
        Me.lnkBrowse.Size = New System.Drawing.Size(48, 23)
        Me.lnkBrowse.TabIndex = 1
        Me.lnkBrowse.TabStop = True
        Me.lnkBrowse.Text = "Browse"
        Me.lnkBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'atxAccount
        '
        Me.atxAccount.AutoTextBoxType = AutoTextBoxType.Account
        Me.atxAccount.ChoiceFile = ""
        Me.atxAccount.Location = New System.Drawing.Point(0, 0)
        Me.atxAccount.Name = "atxAccount"
        Me.atxAccount.Size = New System.Drawing.Size(192, 20)
        Me.atxAccount.TabIndex = 0
        Me.atxAccount.Text = "-- Select --"
        '
        'AccountLine
        '
        Me.Controls.Add(Me.atxAccount)
        Me.Controls.Add(Me.lnkBrowse)
        Me.Name = "AccountLine"
        Me.Size = New System.Drawing.Size(256, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
