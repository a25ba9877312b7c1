Partial Class FrmProgress
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents PrbWait As System.Windows.Forms.ProgressBar
    Friend WithEvents LnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents TtpProgress As ManageInvestToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblMajorTask As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProgress))
        Me.PrbWait = New System.Windows.Forms.ProgressBar
        Me.LblMessage = New System.Windows.Forms.Label
        Me.LnkCancel = New System.Windows.Forms.LinkLabel
        Me.TtpProgress = New ManageInvestToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblMajorTask = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrbWait
        '
        Me.PrbWait.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.PrbWait.Location = New System.Drawing.Point(8, 104)
        Me.PrbWait.Name = "PrbWait"
        Me.PrbWait.Size = New System.Drawing.Size(344, 24)
        Me.PrbWait.TabIndex = 0
        '
        'LblMessage
        '
        Me.LblMessage.Location = New System.Drawing.Point(8, 80)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(344, 24)
        Me.LblMessage.TabIndex = 1
        Me.LblMessage.Text = "Please wait..."
        Me.LblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LnkCancel
        '
        Me.LnkCancel.Location = New System.Drawing.Point(200, 136)
        Me.LnkCancel.Name = "LnkCancel"
        Me.LnkCancel.Size = New System.Drawing.Size(144, 16)
        Me.LnkCancel.TabIndex = 0
        Me.LnkCancel.TabStop = True
        Me.LnkCancel.Text = "Cancel"
        Me.LnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TtpProgress.SetToolTip(Me.LnkCancel, "Cancel task")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.LblMajorTask)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 70)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Ascending", "Descending"})
        Me.ComboBox1.Location = New System.Drawing.Point(872, 40)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.Sorted = True
        Me.ComboBox1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(816, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Sorting:"
        '
        'LblMajorTask
        '
        Me.LblMajorTask.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMajorTask.Location = New System.Drawing.Point(15, 30)
        Me.LblMajorTask.Name = "LblMajorTask"
        Me.LblMajorTask.Size = New System.Drawing.Size(321, 23)
        Me.LblMajorTask.TabIndex = 0
        Me.LblMajorTask.Text = "Synchronization with Outlook XP / Outlook 2003"
        '
        'FrmProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 160)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LnkCancel)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.PrbWait)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please wait..."
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
