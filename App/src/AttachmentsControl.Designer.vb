Partial Class AttachmentsControl
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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
    Friend WithEvents lstAttachments As System.Windows.Forms.ListBox
    Friend WithEvents lnkBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRemove As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOpen As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents ofdSelectFile As System.Windows.Forms.OpenFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lstAttachments = New System.Windows.Forms.ListBox()
        Me.lnkBrowse = New System.Windows.Forms.LinkLabel()
        Me.lnkRemove = New System.Windows.Forms.LinkLabel()
        Me.lnkOpen = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.ofdSelectFile = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'lstAttachments
        '
        Me.lstAttachments.Location = New System.Drawing.Point(0, 0)
        Me.lstAttachments.Name = "lstAttachments"
        Me.lstAttachments.Size = New System.Drawing.Size(304, 82)
        Me.lstAttachments.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lstAttachments, "This list displays the attachments of the current item")
        '
        'lnkBrowse
        '
        Me.lnkBrowse.Location = New System.Drawing.Point(0, 88)
        Me.lnkBrowse.Name = "lnkBrowse"
        Me.lnkBrowse.Size = New System.Drawing.Size(48, 23)
        Me.lnkBrowse.TabIndex = 1
        Me.lnkBrowse.TabStop = True
        Me.lnkBrowse.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.lnkBrowse, "Click here to browse for a new file to attach")
        '
        'lnkRemove
        '
        Me.lnkRemove.Location = New System.Drawing.Point(248, 88)
        Me.lnkRemove.Name = "lnkRemove"
        Me.lnkRemove.Size = New System.Drawing.Size(56, 23)
        Me.lnkRemove.TabIndex = 3
        Me.lnkRemove.TabStop = True
        Me.lnkRemove.Text = "Remove"
        Me.ToolTip1.SetToolTip(Me.lnkRemove, "Click here to remove the selected attachment")
        '
        'lnkOpen
        '
        Me.lnkOpen.Location = New System.Drawing.Point(56, 88)
        Me.lnkOpen.Name = "lnkOpen"
        Me.lnkOpen.Size = New System.Drawing.Size(53, 23)
        Me.lnkOpen.TabIndex = 2
        Me.lnkOpen.TabStop = True
        Me.lnkOpen.Text = "Open"
        Me.ToolTip1.SetToolTip(Me.lnkOpen, "Click here to open the selected attachment")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ofdSelectFile
        '
        Me.ofdSelectFile.Filter = "All Files (*.*)|*.*"
        '
        'AttachmentsControl
        '
        Me.Controls.Add(Me.lnkOpen)
        Me.Controls.Add(Me.lnkRemove)
        Me.Controls.Add(Me.lnkBrowse)
        Me.Controls.Add(Me.lstAttachments)
        Me.Name = "AttachmentsControl"
        Me.Size = New System.Drawing.Size(304, 104)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
